/*
 * Builds a realized cash-flow report for one company, and for one branch or all of them, in a
 * C1FlexGrid filled from Oracle queries. On load the form takes the session, company and branch
 * from BelvebexConecta.Default, titles the window and fills the branch combo, which includes a -1
 * entry for all branches. The annual button lists each cost account month by month for the typed
 * year, and the period button lists one value per account between the two date pickers. Both then
 * add a RESULTADO row and a per-bank-account balance summary. The shared tiporel field records
 * which layout is on screen, so a double-click on a value knows how to open
 * FormFluxoRealizadoDetails; the grid can also be exported to .xls or printed.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;

// importa as classe do Sistema Belvebex

using ClasseBelvebex;
using ComboBelvebex;

namespace Belvebex.View
{
    public class FormFluxoRealizado : System.Windows.Forms.Form
    {
        private readonly DataSet ds = new DataSet();
        /// <summary>
        /// Helper that holds the session, which is set on load, and supplies every connection,
        /// command and single-value query used below.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private DataTable dt = new DataTable();

        /// <summary>
        /// Company code copied from BelvebexConecta.Default on load; it is put into every report
        /// query.
        /// </summary>
        private int _empresa;
        /// <summary>
        /// Logged-in branch, also copied on load; in the code shown it is used only to build the
        /// window title, while the reports filter by the combo's value.
        /// </summary>
        private int _filial;

        private OracleDataAdapter adapter;
        /// <summary>
        /// The report grid is built in code by InicializaFlex rather than by the designer, so it
        /// only exists after the constructor has finished.
        /// </summary>
        private C1FlexGrid fg;
        /// <summary>
        /// Report layout currently shown: 0 before any report, 1 for annual and 2 for period; the
        /// double-click handler does nothing while it is 0.
        /// </summary>
        private int tiporel;
        private IContainer components;
        private Panel panel1;
        private Label label3;
        private Button BtExportarExcel_1;
        private TextBox tbAno;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaLancamentos;
        private Panel painelGrade;
        private SaveFileDialog DialogoBox;
        private Button btFluxoAnual;
        private Label label7;
        private ComboBox cbFilial;
        private Button btFluxoPeriodo;
        private DateTimePicker data_final;
        private Label label14;
        private Label label15;
        private DateTimePicker data_inicial;
        private Button BtImprimir_1;

        private Label label1;

        public FormFluxoRealizado()
        {
            InitializeComponent();

            // Has to run after InitializeComponent, because it adds the grid to painelGrade, which
            // InitializeComponent creates.
            InicializaFlex();
        }

        #region initializeFlex

        /// <summary>
        /// Creates the grid, gives it named styles and docks it to fill painelGrade, inside a
        /// BeginInit/EndInit and SuspendLayout/ResumeLayout pair so the settings apply as one
        /// layout pass.
        /// </summary>
        private void InicializaFlex()
        {
            this.fg = new C1FlexGrid();

            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();

            this.fg.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Fill docking takes over the grid's bounds, so the Location and Size set above have
            // no effect once it is inside the panel.
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            this.painelGrade.Controls.Add(this.fg);

            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        #region Carregar o Form

        /// <summary>
        /// Runs once when the form is shown and prepares everything the report buttons read:
        /// session, company, branch, default year and the branch list.
        /// </summary>
        private void FormFluxoRealizado_Load(object sender, EventArgs e)
        {
            // The session has to be in place before the first DBRetornaValor call, which comes
            // just after this.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            string nomeEmpresa;
            // Returns the trade name followed by "(empresa/filial)", which is appended to the
            // window title.
            nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            this.Text = this.Text + " - " + nomeEmpresa;
            // Defaults the year box to the current year, so the annual report can run without
            // typing anything.
            tbAno.Text = (DateTime.Now.Year).ToString();

            string sql;
            // Lists only the company's branches linked to the logged-in user, and a union adds a
            // -1 "Todas as filiais" row; order by 2 sorts the list by display name. The column
            // aliased codigo_empresa actually holds the branch number.
            sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all " +
            "select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " +
            " order by 2";
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);
            // The value is a decimal because an Oracle NUMBER comes back through OracleClient as
            // decimal; a boxed int -1 would not be equal to it, and nothing would be selected.
            cbFilial.SelectedValue = -1M;

            // Hooks the double-click that opens the details form; it is attached here, after the
            // grid exists.
            this.fg.BeforeDoubleClick += new C1.Win.C1FlexGrid.BeforeMouseDownEventHandler(FluxoRealizado_BeforeDoubleClick);
        }

        #endregion

        #region Abrir detalhes

        /// <summary>
        /// Opens FormFluxoRealizadoDetails for the clicked row, passing the row's code from column
        /// 1 and title from column 2, with the date range worked out from the current layout. Rows
        /// whose code cell is empty, such as RESULTADO, separators and bank rows, are skipped. Any
        /// exception, for example ToString on an empty cell, is swallowed.
        /// </summary>
        private void FluxoRealizado_BeforeDoubleClick(object sender, BeforeMouseDownEventArgs e)
        {
            // Period layout: the range is the two date pickers as they are, whichever value column
            // was clicked.
            if (tiporel == 2)
            {
                try 
                {
                    if (this.fg[fg.Row, 1].ToString().Length > 0)
                    {
                       // The branch is sent as Int16, so -1 for all branches goes through
                       // unchanged; the last argument tells the details form which report opened
                       // it.
                       FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), data_inicial.Text, data_final.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),2);
                       FormFluxoRealizadoDetails.ShowDialog();
                    }
                }
                catch
                {
                }
            }

            // Annual layout: the clicked column picks the month, and each month is sent as first
            // to last day in dd/MM/yyyy text built from the year box.
            if (tiporel == 1)
            {
                try
                {
                    if (this.fg[fg.Row, 1].ToString().Length > 0)
                    {
                        // Columns 4 to 15 are January to December and column 16 is the whole year,
                        // matching the headers set in fluxo_anual. For example, column 7 with year
                        // 2024 sends 01/04/2024 to 30/04/2024.
                        if (this.fg.Col == 4)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/01/" + tbAno.Text, "31/01/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 5)
                        {
                            int anoFevereiro;
                            // February ends on the 29th only in leap years: 2024 gives 29/02/2024
                            // and 2023 gives 28/02/2023. The 1 to 9999 check is there because
                            // DateTime.IsLeapYear throws outside that range, and a year box that
                            // does not parse falls back to 28.
                            string fimFevereiro = (int.TryParse(tbAno.Text, out anoFevereiro) && anoFevereiro >= 1 && anoFevereiro <= 9999 && DateTime.IsLeapYear(anoFevereiro)) ? "29/02/" : "28/02/";
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/02/" + tbAno.Text, fimFevereiro + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 6)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/03/" + tbAno.Text, "31/03/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 7)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/04/" + tbAno.Text, "30/04/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 8)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/05/" + tbAno.Text, "31/05/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 9)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/06/" + tbAno.Text, "30/06/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 10)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/07/" + tbAno.Text, "31/07/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 11)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/08/" + tbAno.Text, "31/08/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 12)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/09/" + tbAno.Text, "30/09/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 13)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/10/" + tbAno.Text, "31/10/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 14)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/11/" + tbAno.Text, "30/11/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 15)
                        {
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue), "01/12/" + tbAno.Text, "31/12/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                        if (this.fg.Col == 16)
                        {
                            // Column 16, the Anual column, spans 01/01 to 31/12 of the typed year.
                            FormFluxoRealizadoDetails FormFluxoRealizadoDetails = new FormFluxoRealizadoDetails(_empresa, Convert.ToInt16(cbFilial.SelectedValue),  "01/01/" + tbAno.Text, "31/12/" + tbAno.Text, this.fg[fg.Row, 1].ToString(), this.fg[fg.Row, 2].ToString(),1);
                            FormFluxoRealizadoDetails.ShowDialog();
                        }
                    }
                }
                catch
                {
                }
            }
        }

        #endregion

        #region Exportação do Relatório para Excel

        /// <summary>
        /// Asks for a file name, defaulting to FluxoRealizado.xls, and writes the grid as it is
        /// shown; any failure, including a write to a folder without permission, ends in the same
        /// message.
        /// </summary>
        private void BtExportarExcel_1_Click(System.Object sender, System.EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "FluxoRealizado.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";

                if ((DialogoBox.ShowDialog() == DialogResult.OK))
                {
                    // A dialog that returns OK but has an empty file name skips the save without a
                    // message.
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

        #endregion

        #region Pintar

        /// <summary>
        /// Owner-draw hook that paints a data row with the Azul2a style when its Tipo column (3)
        /// holds "S", meaning a non-leaf account or a synthetic row such as RESULTADO. It is
        /// attached only by the report methods, after they have created Azul2a.
        /// </summary>
        private void fg_OwnerDrawCell(object sender, OwnerDrawCellEventArgs e)
        {
            if (e.Row > 0)
            {
                for (int i = 1; i < fg.Rows.Count; i++)
                {
                    // "A" is the default, so a row whose column 3 cannot be read is drawn with its
                    // normal style.
                    string tipoLinha = "A";

                    try
                    {
                        tipoLinha = this.fg[(int)e.Row, 3].ToString();
                    }
                    catch
                    { }

                    // Cores azuis
                    if (tipoLinha == "S") // titulo fixo
                        e.Style = fg.Styles["Azul2a"];
                }
            }
        }

        #endregion

        #region Relatorio de fluxo de caixa do realizado baixado

        /// <summary>
        /// Annual report button; tiporel has to be set before the grid is filled so that a later
        /// double-click uses the month-per-column mapping.
        /// </summary>
        private void btDREFinanceiro_Click(object sender, EventArgs e)
        {
            tiporel = 1;

            fluxo_anual();
        }
        #endregion

        #region programação de fluxo anual
        /// <summary>
        /// Rebuilds the grid as the annual report: one row per cost account with a nonzero yearly
        /// total, with twelve month columns and a year column, then the two fixed rows for
        /// movements without a cost account, a RESULTADO row and the bank summary for the year. The
        /// year must be an integer or nothing is changed.
        /// </summary>
        private void fluxo_anual()
        {
            int anoValido;
            if (!int.TryParse(tbAno.Text, out anoValido))
            {
                MessageBox.Show("Informe um ano válido");
                return;
            }

            // Removes rows from the bottom up to row 1, so indexes do not shift during removal,
            // and the header row 0 is kept.
            for (int i = this.fg.Rows.Count - 1; i > 0; i--)
                this.fg.RemoveItem(i);

            
            // Named styles referred to later by name: Azul2a by the owner-draw hook and the bank
            // header rows, and the others kept alongside it.
            this.fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised;
            this.fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fg.Styles.Add("Vermelho").ForeColor = System.Drawing.Color.Red;
            this.fg.Styles.Add("Azul").ForeColor = System.Drawing.Color.Blue;
            this.fg.Styles.Add("Branco2v").BackColor = System.Drawing.Color.White;
            this.fg.Styles.Add("Branco2v").ForeColor = System.Drawing.Color.Red;
            this.fg.Styles.Add("Branco2a").BackColor = System.Drawing.Color.White;
            this.fg.Styles.Add("Branco2a").ForeColor = System.Drawing.Color.Blue;
            this.fg.Styles.Add("Azul2v").BackColor = System.Drawing.Color.SkyBlue;
            this.fg.Styles.Add("Azul2v").ForeColor = System.Drawing.Color.Red;
            this.fg.Styles.Add("Azul2a").BackColor = System.Drawing.Color.SkyBlue;
            this.fg.Styles.Add("Azul2a").ForeColor = System.Drawing.Color.Blue;
            this.fg.Styles.Add("Branco2").BackColor = System.Drawing.Color.White;
            this.fg.Styles.Add("Azul2").BackColor = System.Drawing.Color.SkyBlue;

            // OwnerDraw mode is what makes the grid raise OwnerDrawCell, so without it the "S"
            // rows would not be painted.
            this.fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;
            this.fg.OwnerDrawCell += new C1.Win.C1FlexGrid.OwnerDrawCellEventHandler(this.fg_OwnerDrawCell);
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            // Layout: column 0 is a narrow margin, 1 code, 2 title, 3 type, 4 to 15 the months, 16
            // the year. The double-click handler depends on these indexes.
            this.fg.Cols.Count = 17;
            this.fg[0, 1] = "Código";
            this.fg[0, 2] = "Título";
            this.fg[0, 3] = "Tipo";
            this.fg[0, 4] = "Janeiro";
            this.fg[0, 5] = "Fevereiro";
            this.fg[0, 6] = "Março";
            this.fg[0, 7] = "Abril";
            this.fg[0, 8] = "Maio";
            this.fg[0, 9] = "Junho";
            this.fg[0, 10] = "Julho";
            this.fg[0, 11] = "Agosto";
            this.fg[0, 12] = "Setembro";
            this.fg[0, 13] = "Outubro";
            this.fg[0, 14] = "Novembro";
            this.fg[0, 15] = "Dezembro";
            this.fg[0, 16] = "Anual";

            this.fg.Cols[0].Width = 5;
            this.fg.Cols[1].Width = 80;
            this.fg.Cols[2].Width = 250;
            this.fg.Cols[3].Width = 50;
            this.fg.Cols[4].Width = 110;
            this.fg.Cols[5].Width = 110;
            this.fg.Cols[6].Width = 110;
            this.fg.Cols[7].Width = 110;
            this.fg.Cols[8].Width = 110;
            this.fg.Cols[9].Width = 110;
            this.fg.Cols[10].Width = 110;
            this.fg.Cols[11].Width = 110;
            this.fg.Cols[12].Width = 110;
            this.fg.Cols[13].Width = 110;
            this.fg.Cols[14].Width = 110;
            this.fg.Cols[15].Width = 110;
            this.fg.Cols[16].Width = 110;

            this.fg.AllowEditing = false;
            this.fg.AllowAddNew = false;
            this.fg.AllowDelete = false;

            this.fg.AllowEditing = false;

            string sql = "";
            string linha_rien = "";

            int tem = 0;
            Double total_1 = 0;
            Double total_2 = 0;
            Double total_3 = 0;
            Double total_4 = 0;
            Double total_5 = 0;
            Double total_6 = 0;
            Double total_7 = 0;
            Double total_8 = 0;
            Double total_9 = 0;
            Double total_10 = 0;
            Double total_11 = 0;
            Double total_12 = 0;
            Double total_anual = 0;

            // The combo's -1 for all branches is passed to f_cust_fluxo_realizado as is; otherwise
            // the chosen branch number is used.
            string filialBuscar = "-1";
            if (cbFilial.SelectedValue.ToString() != "-1")
            {
                filialBuscar = cbFilial.SelectedValue.ToString();
            }

            // Each cost account gets thirteen f_cust_fluxo_realizado calls, one per month from the
            // 1st to last_day of that month and one for the year, formatted with Oracle group and
            // decimal characters. tipo_conta is 'A' when the code length equals
            // F_cust_ULTIMO_NIVEL for the company and 'S' otherwise. Two rows from dual add the
            // same figures for account arguments -1 and 0, with code '0' and type 'B'. The order
            // is receita_despesa descending, so 'D' rows come before 'B', then the code as text,
            // so "10" sorts before "2". The date literals are day/month/year text, which Oracle
            // converts using the session's date format.
            sql = "select  to_char(codigo) codigo, titulo, nvl(receita_despesa, 'D') receita_despesa, " +
            "  decode(length(codigo), F_cust_ULTIMO_NIVEL(empresa), 'A', 'S') tipo_conta, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/01/" + tbAno.Text + "'), codigo), '999G999G999D99') janeiro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/02/" + tbAno.Text + "', last_day('01/02/" + tbAno.Text + "'), codigo), '999G999G999D99') fevereiro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/03/" + tbAno.Text + "', last_day('01/03/" + tbAno.Text + "'), codigo), '999G999G999D99') março, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/04/" + tbAno.Text + "', last_day('01/04/" + tbAno.Text + "'), codigo), '999G999G999D99') abril, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/05/" + tbAno.Text + "', last_day('01/05/" + tbAno.Text + "'), codigo), '999G999G999D99') maio, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/06/" + tbAno.Text + "', last_day('01/06/" + tbAno.Text + "'), codigo), '999G999G999D99') junho, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/07/" + tbAno.Text + "', last_day('01/07/" + tbAno.Text + "'), codigo), '999G999G999D99') julho, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/08/" + tbAno.Text + "', last_day('01/08/" + tbAno.Text + "'), codigo), '999G999G999D99') agosto, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/09/" + tbAno.Text + "', last_day('01/09/" + tbAno.Text + "'), codigo), '999G999G999D99') setembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/10/" + tbAno.Text + "', last_day('01/10/" + tbAno.Text + "'), codigo), '999G999G999D99') outubro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/11/" + tbAno.Text + "', last_day('01/11/" + tbAno.Text + "'), codigo), '999G999G999D99') novembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/12/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), codigo), '999G999G999D99') dezembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), codigo), '999G999G999D99') anual " +
            "  from cust_plano_contas " +
            "  where empresa = " + _empresa + " and f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), codigo) <> 0 " +
            "   union all " +
            "  select '0' codigo, 'Títulos sem Conta de Custos' titulo, 'B' receita_despesa, " +
            "  'S' tipo_conta, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/01/" + tbAno.Text + "'), -1), '999G999G999D99') janeiro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/02/" + tbAno.Text + "', last_day('01/02/" + tbAno.Text + "'), -1), '999G999G999D99') fevereiro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/03/" + tbAno.Text + "', last_day('01/03/" + tbAno.Text + "'), -1), '999G999G999D99') março, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/04/" + tbAno.Text + "', last_day('01/04/" + tbAno.Text + "'), -1), '999G999G999D99') abril, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/05/" + tbAno.Text + "', last_day('01/05/" + tbAno.Text + "'), -1), '999G999G999D99') maio, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/06/" + tbAno.Text + "', last_day('01/06/" + tbAno.Text + "'), -1), '999G999G999D99') junho, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/07/" + tbAno.Text + "', last_day('01/07/" + tbAno.Text + "'), -1), '999G999G999D99') julho, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/08/" + tbAno.Text + "', last_day('01/08/" + tbAno.Text + "'), -1), '999G999G999D99') agosto, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/09/" + tbAno.Text + "', last_day('01/09/" + tbAno.Text + "'), -1), '999G999G999D99') setembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/10/" + tbAno.Text + "', last_day('01/10/" + tbAno.Text + "'), -1), '999G999G999D99') outubro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/11/" + tbAno.Text + "', last_day('01/11/" + tbAno.Text + "'), -1), '999G999G999D99') novembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/12/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), -1), '999G999G999D99') dezembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), -1), '999G999G999D99') anual " +
            "  from dual " +
            "  union all " +
            "  select '0' codigo, 'Movimentos sem Conta de Custos' titulo, 'B' receita_despesa, " +
            "  'S' tipo_conta, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/01/" + tbAno.Text + "'), 0), '999G999G999D99') janeiro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/02/" + tbAno.Text + "', last_day('01/02/" + tbAno.Text + "'), 0), '999G999G999D99') fevereiro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/03/" + tbAno.Text + "', last_day('01/03/" + tbAno.Text + "'), 0), '999G999G999D99') março, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/04/" + tbAno.Text + "', last_day('01/04/" + tbAno.Text + "'), 0), '999G999G999D99') abril, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/05/" + tbAno.Text + "', last_day('01/05/" + tbAno.Text + "'), 0), '999G999G999D99') maio, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/06/" + tbAno.Text + "', last_day('01/06/" + tbAno.Text + "'), 0), '999G999G999D99') junho, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/07/" + tbAno.Text + "', last_day('01/07/" + tbAno.Text + "'), 0), '999G999G999D99') julho, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/08/" + tbAno.Text + "', last_day('01/08/" + tbAno.Text + "'), 0), '999G999G999D99') agosto, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/09/" + tbAno.Text + "', last_day('01/09/" + tbAno.Text + "'), 0), '999G999G999D99') setembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/10/" + tbAno.Text + "', last_day('01/10/" + tbAno.Text + "'), 0), '999G999G999D99') outubro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/11/" + tbAno.Text + "', last_day('01/11/" + tbAno.Text + "'), 0), '999G999G999D99') novembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/12/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), 0), '999G999G999D99') dezembro, " +
            "  to_char(f_cust_fluxo_realizado(" + _empresa + "," + filialBuscar + ", '01/01/" + tbAno.Text + "', last_day('01/12/" + tbAno.Text + "'), 0), '999G999G999D99') anual " +
            "  from dual " +
            " order by 3 desc, 1 asc";

            OracleConnection Conn;
            OracleCommand Cmd;
            OracleDataReader Reader;
            string Valor;
            string linha;
            int lin;
            Double bsaldo_d, bsaldo_c, bsaldo_cr, bsaldo_Final;
            string sql2;
            OracleConnection Conn2;
            OracleCommand Cmd2;
            OracleDataReader Reader2;
            string empresa_movto, filial_movto, conta_movto, nome_conta, bsaldo, bsaldo_debitos, bsaldo_creditos, bsaldobanco;

            Conn = Classe.ConexaoBanco();
            Cmd = Classe.ConexaoComando(sql);
            Cmd.Connection = Conn;
            Cmd.CommandType = CommandType.Text;

            try
            {
                Conn.Open();

                Reader = Classe.DBReader();
                Reader = Cmd.ExecuteReader();

                // Each database row becomes one grid row; the leading tab leaves column 0 empty,
                // and AddItem splits the text on tabs into columns 1 to 16.
                while (Reader.Read())
                {
                    Valor = "";

                    Valor = "\t" + Reader["codigo"] + "\t" + Reader["titulo"] + "\t" + Reader["tipo_conta"] + "\t" + Reader["janeiro"] + "\t" + Reader["fevereiro"] + "\t" +
                Reader["março"] + "\t" + Reader["abril"] + "\t" + Reader["maio"] + "\t" + Reader["junho"] + "\t" + Reader["julho"] + "\t" + Reader["agosto"] + "\t" +
                Reader["setembro"] + "\t" + Reader["outubro"] + "\t" + Reader["novembro"] + "\t" + Reader["dezembro"] + "\t" + Reader["anual"];

                    this.fg.AddItem(Valor);
                    // Remembers that at least one row came back, which decides whether a blank
                    // separator goes in before RESULTADO.
                    tem = 1;
                    if (Reader["codigo"].ToString().Length == 1)
                    {
                        total_1 = total_1 + Convert.ToDouble(Reader["janeiro"]);
                        total_2 = total_2 + Convert.ToDouble(Reader["fevereiro"]);
                        total_3 = total_3 + Convert.ToDouble(Reader["março"]);
                        total_4 = total_4 + Convert.ToDouble(Reader["abril"]);
                        total_5 = total_5 + Convert.ToDouble(Reader["maio"]);
                        total_6 = total_6 + Convert.ToDouble(Reader["junho"]);
                        total_7 = total_7 + Convert.ToDouble(Reader["julho"]);
                        total_8 = total_8 + Convert.ToDouble(Reader["agosto"]);
                        total_9 = total_9 + Convert.ToDouble(Reader["setembro"]);
                        total_10 = total_10 + Convert.ToDouble(Reader["outubro"]);
                        total_11 = total_11 + Convert.ToDouble(Reader["novembro"]);
                        total_12 = total_12 + Convert.ToDouble(Reader["dezembro"]);
                        total_anual = total_anual + Convert.ToDouble(Reader["anual"]);
                    }

                }

            }

            catch (Exception ex)
            {
                // The error is shown and the rows added so far stay in the grid; the report goes
                // on to the RESULTADO and bank sections.
                MessageBox.Show("Erro: 1 " + ex);
                Cmd.Dispose();
                Conn.Dispose();
                Conn.Close();
            }
            Cmd.Dispose();
            Conn.Dispose();
            Conn.Close();

            if (tem == 1)
                this.fg.AddItem(linha_rien);

           

            // RESULTADO sits in the title column with "S" in the type column, so the owner-draw
            // hook paints it. Each total uses pt-BR N format, for example 1234.5 becomes
            // "1.234,50".
            linha_rien = "\t\tRESULTADO\tS\t" + String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_1) + "\t" + 
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_2) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_3) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_4) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_5) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_6) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_7) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_8) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_9) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_10) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_11) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_12) + "\t" +
                String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_anual);

            this.fg.AddItem(linha_rien);

            // Spacer rows, the "Resumo Bancário" title in column 4, and a heading row whose labels
            // fall in columns 4 to 7, where the bank figures will be written.
            linha = "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t";
            this.fg.AddItem(linha);
            this.fg.AddItem(linha);

            linha = "\t\t\t\tResumo Bancário\t\t\t\t\t\t\t\t\t\t\t\t";
            this.fg.AddItem(linha);

            linha = "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t";
            this.fg.AddItem(linha);

            linha = "\t\tEmpresa / Conta\t\tSaldo Inicial\tDébitos\tCréditos\tSaldo Final\t\t\t\t\t\t\t";
            this.fg.AddItem(linha);

            // Bold style that is applied to each bank account row below.
            CellStyle bstyle = this.fg.Styles.Add("EstiloTotal");
            bstyle.Font = new Font(this.fg.Font, FontStyle.Bold);

            bstyle = this.fg.Styles.Add("EstiloNegativo");
            bstyle.Font = new Font(this.fg.Font, FontStyle.Bold);
            bstyle.ForeColor = System.Drawing.Color.Red;


            // Colors the last three rows added, which are the title, the blank row and the column
            // headings, with Azul2a.
            lin = this.fg.Rows.Count - 1;

            this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];
            lin = lin - 1;
            this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];
            lin = lin - 1;
            this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];

            // Running sums over all bank accounts: bsaldo_d for opening balances, bsaldo_c for
            // debits, bsaldo_cr for credits, and bsaldo_Final for closing balances.
            bsaldo_d = 0;
            bsaldo_c = 0;
            bsaldo_cr = 0;
            bsaldo_Final = 0;

            // Bank accounts of the company, either for the selected branch or for all of them when
            // the combo value is -1, ordered by company, branch and account.
            sql2 = "select to_char(empresa), to_char(filial), to_char(codigo), to_char(nome) " +
                " from cont_conta_banco " +
                " where empresa = " + _empresa + " and ((filial = " + cbFilial.SelectedValue + ") or (" + cbFilial.SelectedValue + " = -1 )) " +
                " order by 1,2,3";

            Conn2 = Classe.ConexaoBanco();
            Cmd2 = Classe.ConexaoComando(sql2);
            Cmd2.Connection = Conn2;
            Cmd2.CommandType = CommandType.Text;

            try
            {
                Conn2.Open();

                Reader2 = Classe.DBReader();
                Reader2 = Cmd2.ExecuteReader();

                // For each account, four sums are taken over cpag_movto_conta: closing balance up
                // to 31/12 of the year, opening balance before 01/01, negative values within the
                // year as debits, and positive values within the year as credits. For example,
                // opening 1000, debits -300 and credits 500 give a closing balance of 1200 when
                // every movement is dated inside those ranges.
                while (Reader2.Read())
                {
                    empresa_movto = Reader2.GetString(0);
                    filial_movto = Reader2.GetString(1);
                    conta_movto = Reader2.GetString(2);
                    nome_conta = Reader2.GetString(3);

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) <= '31/12/" + tbAno.Text + "'";
                    // DBRetornaValor returns the formatted sum as text; an account with no
                    // movements gives an empty or null sum.
                    bsaldobanco = Classe.DBRetornaValor(sql);
                    try
                    {
                        Convert.ToDouble(bsaldobanco);
                    }
                    catch
                    {
                    }

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) < '01/01/" + tbAno.Text + "'";
                    bsaldo = Classe.DBRetornaValor(sql);

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and valor < 0 " +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) >= '01/01/" + tbAno.Text + "'" +
                        " and trunc(emissao) <= '31/12/" + tbAno.Text + "'";
                    bsaldo_debitos = Classe.DBRetornaValor(sql);

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and valor > 0 " +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) >= '01/01/" + tbAno.Text + "'" +
                        " and trunc(emissao) <= '31/12/" + tbAno.Text + "'";
                    bsaldo_creditos = Classe.DBRetornaValor(sql);

                    // Each sum that does not parse, such as an empty result for an account with no
                    // movements, is skipped and adds nothing to its running total; the row still
                    // shows the raw text.
                    try
                    {
                        bsaldo_d = bsaldo_d + Convert.ToDouble(bsaldo);
                    }
                    catch
                    {
                    }

                    try
                    {
                        bsaldo_c = bsaldo_c + Convert.ToDouble(bsaldo_debitos);
                    }
                    catch
                    {
                    }

                    try
                    {
                        bsaldo_cr = bsaldo_cr + Convert.ToDouble(bsaldo_creditos);
                    }
                    catch
                    {
                    }

                    try
                    {
                        bsaldo_Final = bsaldo_Final + Convert.ToDouble(bsaldobanco);
                    }
                    catch
                    {
                    }

                    // The account label "(empresa/filial)  conta - nome" goes in column 2, and the
                    // double tab skips column 3 so the four figures land in columns 4 to 7 under
                    // their headings.
                    linha = "\t\t(" + empresa_movto + "/" + filial_movto + ")  " + conta_movto + " - " + nome_conta +
                        "\t\t" + bsaldo + "\t" + bsaldo_debitos + "\t" + bsaldo_creditos + "\t" + bsaldobanco + "\t\t\t\t\t\t\t\t";

                    this.fg.AddItem(linha);

                    // Makes the last three rows bold. For the first account this also restyles the
                    // blank row and the heading row, replacing the Azul2a set earlier; for later
                    // accounts it covers the account rows already added.
                    lin = this.fg.Rows.Count - 1;

                    this.fg.Rows[lin].Style = this.fg.Styles["EstiloTotal"];
                    lin = lin - 1;
                    this.fg.Rows[lin].Style = this.fg.Styles["EstiloTotal"];
                    lin = lin - 1;
                    this.fg.Rows[lin].Style = this.fg.Styles["EstiloTotal"];

                }

            }
            catch (Exception ex)
            {
                Cmd2.Dispose();
                Conn2.Close();
                Conn2.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cmd2.Dispose();
                Conn2.Close();
                Conn2.Dispose();
            }

            Cmd2.Dispose();
            Conn2.Close();
            Conn2.Dispose();

            // The Totais row is added only when the summed closing balance is above zero, so a
            // zero or negative total leaves the section without totals. The "###,###,##0.00"
            // pattern uses the client culture's separators, for example 1200 becomes "1.200,00"
            // under pt-BR.
            if (bsaldo_Final > 0)
            {
                linha = "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t";
                this.fg.AddItem(linha);

                linha = "\t\tTotais" + "\t\t" + bsaldo_d.ToString("###,###,##0.00") + "\t" + bsaldo_c.ToString("###,###,##0.00") + "\t" +
                    bsaldo_cr.ToString("###,###,##0.00") + "\t" + bsaldo_Final.ToString("###,###,##0.00") + "\t\t\t\t\t\t\t\t";
                this.fg.AddItem(linha);

                lin = this.fg.Rows.Count - 1;
                this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];

            }
        }

        #endregion

        #region Programação de fluxo período

        /// <summary>
        /// Same structure as fluxo_anual, but with one Valor column for the range between the two
        /// date pickers, whose Text is put straight into the SQL. The year box is not read, and
        /// there is no validation step before the grid is cleared.
        /// </summary>
        private void fluxo_periodo()
        {
            for (int i = this.fg.Rows.Count - 1; i > 0; i--)
                this.fg.RemoveItem(i);

            this.fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised;
            this.fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fg.Styles.Add("Vermelho").ForeColor = System.Drawing.Color.Red;
            this.fg.Styles.Add("Azul").ForeColor = System.Drawing.Color.Blue;
            this.fg.Styles.Add("Branco2v").BackColor = System.Drawing.Color.White;
            this.fg.Styles.Add("Branco2v").ForeColor = System.Drawing.Color.Red;
            this.fg.Styles.Add("Branco2a").BackColor = System.Drawing.Color.White;
            this.fg.Styles.Add("Branco2a").ForeColor = System.Drawing.Color.Blue;
            this.fg.Styles.Add("Azul2v").BackColor = System.Drawing.Color.SkyBlue;
            this.fg.Styles.Add("Azul2v").ForeColor = System.Drawing.Color.Red;
            this.fg.Styles.Add("Azul2a").BackColor = System.Drawing.Color.SkyBlue;
            this.fg.Styles.Add("Azul2a").ForeColor = System.Drawing.Color.Blue;
            this.fg.Styles.Add("Branco2").BackColor = System.Drawing.Color.White;
            this.fg.Styles.Add("Azul2").BackColor = System.Drawing.Color.SkyBlue;

            this.fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;
            this.fg.OwnerDrawCell += new C1.Win.C1FlexGrid.OwnerDrawCellEventHandler(this.fg_OwnerDrawCell);
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            // Eight columns: 1 to 4 hold code, title, type and value, and 4 to 7 are also needed
            // by the four-figure bank summary rows added below.
            this.fg.Cols.Count = 8;
            this.fg[0, 1] = "Código";
            this.fg[0, 2] = "Título";
            this.fg[0, 3] = "Tipo";
            this.fg[0, 4] = "Valor";

            this.fg.Cols[0].Width = 5;
            this.fg.Cols[1].Width = 80;
            this.fg.Cols[2].Width = 250;
            this.fg.Cols[3].Width = 50;
            this.fg.Cols[4].Width = 110;

            this.fg.AllowEditing = false;
            this.fg.AllowAddNew = false;
            this.fg.AllowDelete = false;

            this.fg.AllowEditing = false;

            string sql = "";
            string linha_rien = "";

            int tem = 0;
            Double total_1 = 0;
           
            // As in the annual report, -1 for all branches is passed as is to
            // f_cust_fluxo_realizado.
            string filial = "-1";
            if (cbFilial.SelectedValue.ToString() != "-1")
            {
                filial = cbFilial.SelectedValue.ToString();
            }

            // One f_cust_fluxo_realizado call per account for the picked range, and the same
            // filter keeps only accounts whose value is nonzero. The two rows from dual and the
            // ordering work as in the annual query. The picker text is in the machine's short date
            // format, and Oracle converts it using the session's date format.
            sql = "select  to_char(codigo) codigo, titulo, nvl(receita_despesa, 'D') receita_despesa, " +
            "  decode(length(codigo), F_cust_ULTIMO_NIVEL(empresa), 'A', 'S') tipo_conta, " +
            "  to_char(f_cust_fluxo_realizado(" + this._empresa + "," + filial + ", '" + data_inicial.Text + "', '" + data_final.Text + "', codigo), '999G999G999D99') valor " +
            "  from cust_plano_contas " +
            "  where empresa = " + this._empresa + " and f_cust_fluxo_realizado(" + this._empresa + "," + filial + ", '" + data_inicial.Text + "', '" + data_final.Text + "', codigo) <> 0 " +
            "   union all " +
            "  select '0' codigo, 'Títulos sem Conta de Custos' titulo, 'B' receita_despesa, " +
            "  'S' tipo_conta, " +
            "  to_char(f_cust_fluxo_realizado(" + this._empresa + "," + filial + ", '" + data_inicial.Text + "', '" + data_final.Text + "', -1), '999G999G999D99') valor " +
            "  from dual " +
            "  union all " +
            "  select '0' codigo, 'Movimentos sem Conta de Custos' titulo, 'B' receita_despesa, " +
            "  'S' tipo_conta, " +
            "  to_char(f_cust_fluxo_realizado(" + this._empresa + "," + filial + ", '" + data_inicial.Text + "', '" + data_final.Text + "', 0), '999G999G999D99') valor " +
            "  from dual " +
            " order by 3 desc, 1 asc";

            OracleConnection Conn;
            OracleCommand Cmd;
            OracleDataReader Reader;
            string Valor;
            string linha;
            int lin;
            Double bsaldo_d, bsaldo_c, bsaldo_cr, bsaldo_Final;
            string sql2;
            OracleConnection Conn2;
            OracleCommand Cmd2;
            OracleDataReader Reader2;
            string empresa_movto, filial_movto, conta_movto, nome_conta, bsaldo, bsaldo_debitos, bsaldo_creditos, bsaldobanco;

            Conn = Classe.ConexaoBanco();
            Cmd = Classe.ConexaoComando(sql);
            Cmd.Connection = Conn;
            Cmd.CommandType = CommandType.Text;

            try
            {
                Conn.Open();

                Reader = Classe.DBReader();
                Reader = Cmd.ExecuteReader();

                while (Reader.Read())
                {
                    Valor = "";

                    Valor = "\t" + Reader["codigo"] + "\t" + Reader["titulo"] + "\t" + Reader["tipo_conta"] + "\t" + Reader["valor"];

                    this.fg.AddItem(Valor);
                    tem = 1;
                    // As in the annual report, only one-character codes add to the RESULTADO
                    // total, so longer sub-account codes are not counted twice.
                    if (Reader["codigo"].ToString().Length == 1)
                    {
                        total_1 = total_1 + Convert.ToDouble(Reader["valor"]);
                    }

                }

            }

            catch (Exception ex)
            {
                MessageBox.Show("Erro: 1 " + ex);
                Cmd.Dispose();
                Conn.Dispose();
                Conn.Close();
            }
            Cmd.Dispose();
            Conn.Dispose();
            Conn.Close();

            if(tem == 1)
                this.fg.AddItem(linha_rien);



            // Single-column RESULTADO row, formatted as pt-BR N like the annual totals.
            linha_rien = "\t\tRESULTADO\tS\t" + String.Format(new System.Globalization.CultureInfo("pt-BR"), "{0:N}", total_1);

            this.fg.AddItem(linha_rien);

            // The same bank summary block as the annual report, with the tab padding cut down to
            // fit eight columns.
            linha = "\t\t\t\t\t";
            this.fg.AddItem(linha);
            this.fg.AddItem(linha);

            linha = "\t\t\t\tResumo Bancário\t\t";
            this.fg.AddItem(linha);

            linha = "\t\t\t\t\t";
            this.fg.AddItem(linha);

            linha = "\t\tEmpresa / Conta\t\tSaldo Inicial\tDébitos\tCréditos\tSaldo Final";
            this.fg.AddItem(linha);

            CellStyle bstyle = this.fg.Styles.Add("EstiloTotal");
            bstyle.Font = new Font(this.fg.Font, FontStyle.Bold);

            bstyle = this.fg.Styles.Add("EstiloNegativo");
            bstyle.Font = new Font(this.fg.Font, FontStyle.Bold);
            bstyle.ForeColor = System.Drawing.Color.Red;


            lin = this.fg.Rows.Count - 1;

            this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];
            lin = lin - 1;
            this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];
            lin = lin - 1;
            this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];

            bsaldo_d = 0;
            bsaldo_c = 0;
            bsaldo_cr = 0;
            bsaldo_Final = 0;

            sql2 = "select to_char(empresa), to_char(filial), to_char(codigo), to_char(nome) " +
                " from cont_conta_banco " +
                " where empresa = " + this._empresa + " and ((filial = " + cbFilial.SelectedValue + ") or (" + cbFilial.SelectedValue + " = -1 )) " +
                " order by 1,2,3";

            Conn2 = Classe.ConexaoBanco();
            Cmd2 = Classe.ConexaoComando(sql2);
            Cmd2.Connection = Conn2;
            Cmd2.CommandType = CommandType.Text;

            try
            {
                Conn2.Open();

                Reader2 = Classe.DBReader();
                Reader2 = Cmd2.ExecuteReader();

                while (Reader2.Read())
                {
                    empresa_movto = Reader2.GetString(0);
                    filial_movto = Reader2.GetString(1);
                    conta_movto = Reader2.GetString(2);
                    nome_conta = Reader2.GetString(3);

                    // Balances for the range: closing balance up to data_final, opening balance
                    // before data_inicial, and debits and credits within the two dates, both ends
                    // included.
                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) <= '" + data_final.Text + "'";
                    bsaldobanco = Classe.DBRetornaValor(sql);
                    try
                    {
                        Convert.ToDouble(bsaldobanco);
                    }
                    catch
                    {
                    }

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) < '" + data_inicial.Text + "'";
                    bsaldo = Classe.DBRetornaValor(sql);

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and valor < 0 " +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) >= '" + data_inicial.Text + "'" +
                        " and trunc(emissao) <= '" + data_final.Text + "'";
                    bsaldo_debitos = Classe.DBRetornaValor(sql);

                    sql = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
                        " from	cpag_movto_conta " +
                        " where empresa = " + empresa_movto +
                        " and filial    = " + filial_movto +
                        " and valor > 0 " +
                        " and conta     = " + conta_movto +
                        " and trunc(emissao) >= '" + data_inicial.Text + "'" +
                        " and trunc(emissao) <= '" + data_final.Text + "'";
                    bsaldo_creditos = Classe.DBRetornaValor(sql);

                    try
                    {
                        bsaldo_d = bsaldo_d + Convert.ToDouble(bsaldo);
                    }
                    catch
                    {
                    }

                    try
                    {
                        bsaldo_c = bsaldo_c + Convert.ToDouble(bsaldo_debitos);
                    }
                    catch
                    {
                    }

                    try
                    {
                        bsaldo_cr = bsaldo_cr + Convert.ToDouble(bsaldo_creditos);
                    }
                    catch
                    {
                    }

                    try
                    {
                        bsaldo_Final = bsaldo_Final + Convert.ToDouble(bsaldobanco);
                    }
                    catch
                    {
                    }

                    linha = "\t\t(" + empresa_movto + "/" + filial_movto + ")  " + conta_movto + " - " + nome_conta + 
                        "\t\t" + bsaldo + "\t" + bsaldo_debitos + "\t" + bsaldo_creditos + "\t" + bsaldobanco;

                    this.fg.AddItem(linha);

                    lin = this.fg.Rows.Count - 1;

                    this.fg.Rows[lin].Style = this.fg.Styles["EstiloTotal"];
                    lin = lin - 1;
                    this.fg.Rows[lin].Style = this.fg.Styles["EstiloTotal"];
                    lin = lin - 1;
                    this.fg.Rows[lin].Style = this.fg.Styles["EstiloTotal"];

                }

            }
            catch (Exception ex)
            {
                Cmd2.Dispose();
                Conn2.Close();
                Conn2.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cmd2.Dispose();
                Conn2.Close();
                Conn2.Dispose();
            }

            Cmd2.Dispose();
            Conn2.Close();
            Conn2.Dispose();

            // As in the annual report, the Totais row appears only for a positive summed closing
            // balance.
            if (bsaldo_Final > 0)
            {
                linha = "\t\t\t\t\t";
                this.fg.AddItem(linha);

                linha = "\t\tTotais" + "\t\t" + bsaldo_d.ToString("###,###,##0.00") + "\t" + bsaldo_c.ToString("###,###,##0.00") + "\t" +
                    bsaldo_cr.ToString("###,###,##0.00") + "\t" + bsaldo_Final.ToString("###,###,##0.00");
                this.fg.AddItem(linha);

                lin = this.fg.Rows.Count - 1;
                this.fg.Rows[lin].Style = this.fg.Styles["Azul2a"];

            }
        }
        #endregion

        #region Imprimir o relatorio

        /// <summary>
        /// Prints with a preview dialog, scaled to the page width. The header always shows the two
        /// date pickers' range, including for an annual report, and Convert.ToDateTime reads the
        /// picker text with the client culture; {0} and {1} are left for PrintGrid to fill with
        /// page numbers.
        /// </summary>
        private void BtImprimir_1_Click(object sender, EventArgs e)
        {
            this.fg.PrintGrid("Fluxo de caixa", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog,
"Fluxo de caixa de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now) + " - Página {0} de {1}",
"\t\tBelvebex Tecnologia");
        }

        #endregion

        /// <summary>
        /// Period report button; tiporel 2 makes double-clicks on any value send the picked date
        /// range.
        /// </summary>
        private void btFluxoPeriodo_Click(object sender, EventArgs e)
        {
            tiporel = 2;

            fluxo_periodo();
        }

        /// <summary>
        /// Releases the designer's component container along with the form.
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
        /// Designer-built layout: a top panel with the year box, branch combo, date pickers and
        /// buttons, and a tab page holding painelGrade, where InicializaFlex places the grid. It
        /// also wires the handlers: the annual button to btDREFinanceiro_Click, the period, export
        /// and print buttons to their handlers, and the form's Load to FormFluxoRealizado_Load.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormFluxoRealizado));
            this.panel1 = new System.Windows.Forms.Panel();
            this.BtImprimir_1 = new System.Windows.Forms.Button();
            this.btFluxoPeriodo = new System.Windows.Forms.Button();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.label14 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
            this.label7 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.btFluxoAnual = new System.Windows.Forms.Button();
            this.tbAno = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaLancamentos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGrade = new System.Windows.Forms.Panel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.label1 = new System.Windows.Forms.Label();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaLancamentos.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.BtImprimir_1);
            this.panel1.Controls.Add(this.btFluxoPeriodo);
            this.panel1.Controls.Add(this.data_final);
            this.panel1.Controls.Add(this.label14);
            this.panel1.Controls.Add(this.label15);
            this.panel1.Controls.Add(this.data_inicial);
            this.panel1.Controls.Add(this.label7);
            this.panel1.Controls.Add(this.cbFilial);
            this.panel1.Controls.Add(this.btFluxoAnual);
            this.panel1.Controls.Add(this.tbAno);
            this.panel1.Controls.Add(this.label3);
            this.panel1.Controls.Add(this.BtExportarExcel_1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1426, 79);
            this.panel1.TabIndex = 2;
            // 
            // BtImprimir_1
            // 
            this.BtImprimir_1.AllowDrop = true;
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(671, 29);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 54;
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // btFluxoPeriodo
            // 
            this.btFluxoPeriodo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btFluxoPeriodo.Location = new System.Drawing.Point(495, 29);
            this.btFluxoPeriodo.Name = "btFluxoPeriodo";
            this.btFluxoPeriodo.Size = new System.Drawing.Size(120, 29);
            this.btFluxoPeriodo.TabIndex = 53;
            this.btFluxoPeriodo.Text = "Realizado Período";
            this.btFluxoPeriodo.UseVisualStyleBackColor = true;
            this.btFluxoPeriodo.Click += new System.EventHandler(this.btFluxoPeriodo_Click);
            // 
            // data_final
            // 
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(385, 34);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 51;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.White;
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(366, 37);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(14, 13);
            this.label14.TabIndex = 52;
            this.label14.Text = "à";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(199, 37);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(52, 13);
            this.label15.TabIndex = 49;
            this.label15.Text = "Período";
            // 
            // data_inicial
            // 
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(253, 34);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 50;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.White;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(214, 9);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(33, 13);
            this.label7.TabIndex = 48;
            this.label7.Text = "Filial";
            // 
            // cbFilial
            // 
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(253, 6);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(362, 21);
            this.cbFilial.TabIndex = 47;
            // 
            // btFluxoAnual
            // 
            this.btFluxoAnual.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btFluxoAnual.Location = new System.Drawing.Point(67, 32);
            this.btFluxoAnual.Name = "btFluxoAnual";
            this.btFluxoAnual.Size = new System.Drawing.Size(120, 29);
            this.btFluxoAnual.TabIndex = 46;
            this.btFluxoAnual.Text = "Realizado Anual";
            this.btFluxoAnual.UseVisualStyleBackColor = true;
            this.btFluxoAnual.Click += new System.EventHandler(this.btDREFinanceiro_Click);
            // 
            // tbAno
            // 
            this.tbAno.Location = new System.Drawing.Point(114, 6);
            this.tbAno.Name = "tbAno";
            this.tbAno.Size = new System.Drawing.Size(73, 20);
            this.tbAno.TabIndex = 45;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(12, 9);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(96, 13);
            this.label3.TabIndex = 44;
            this.label3.Text = "Ano de emissão";
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(621, 29);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 40;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaLancamentos);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 79);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 18;
            this.c1DockingTab1.Size = new System.Drawing.Size(1426, 742);
            this.c1DockingTab1.TabIndex = 26;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // GuiaLancamentos
            // 
            this.GuiaLancamentos.Controls.Add(this.painelGrade);
            this.GuiaLancamentos.Location = new System.Drawing.Point(1, 24);
            this.GuiaLancamentos.Name = "GuiaLancamentos";
            this.GuiaLancamentos.Size = new System.Drawing.Size(1424, 717);
            this.GuiaLancamentos.TabIndex = 1;
            this.GuiaLancamentos.Text = "Fluxo Realizado";
            // 
            // painelGrade
            // 
            this.painelGrade.BackColor = System.Drawing.Color.White;
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(1424, 717);
            this.painelGrade.TabIndex = 22;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(199, 63);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(594, 13);
            this.label1.TabIndex = 55;
            this.label1.Text = "*Aba Principal: Duplo click no valor para abrir detalhes. *Aba Detalhes: Duplo cli" +
    "ck no titulo, para abrir programa de consulta.";
            // 
            // FormFluxoRealizado
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1426, 821);
            this.Controls.Add(this.c1DockingTab1);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormFluxoRealizado";
            this.Text = "Fluxo de Caixa Realizado";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormFluxoRealizado_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaLancamentos.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
