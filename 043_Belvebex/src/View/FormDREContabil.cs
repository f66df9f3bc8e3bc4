/*
 * Shows, for the logged-in company and branch, a month-by-month grid of account balances for a
 * chosen year, and can save that grid as an Excel file. The constructor builds the grid in code
 * inside painelGrade. The load handler reads session, company and branch from
 * BelvebexConecta.Default and fills the window title and the year box. balanco clears the grid and
 * sets its styles, headers and drawing handler, then runs two Oracle queries: one for accounts
 * whose code starts with 1, and one for code 2 with the signs flipped. _empresa, _filial and the
 * grid fg are shared by these steps, so the load handler must run before balanco.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;
using Belvebex;
using ClasseBelvebex;
using System.Net.Mail;
using System.Drawing.Drawing2D;
using Telerik.WinControls.UI;

namespace Belvebex.View
{
    public partial class FormDREContabil : System.Windows.Forms.Form
    {
        readonly private DataSet ds = new DataSet();
        /// <summary>
        /// Holds the database session set in the load handler and supplies the connections,
        /// commands and single-value queries used below.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Company and branch codes copied in the load handler; they are concatenated straight into
        /// every SQL text in this form.
        /// </summary>
        int _empresa;
        int _filial;
        private DataTable dt = new DataTable();
        OracleDataAdapter adapter;
        private C1.Win.C1FlexGrid.C1FlexGrid fg;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private System.Windows.Forms.TextBox tbAno;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaLancamentos;
        private System.Windows.Forms.Panel painelGrade;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.Button btDREFinanceiro;
        private System.Windows.Forms.Button btBalanco;
        private System.Windows.Forms.Button btDREfinanceiroanual;
        private System.Windows.Forms.Button btDREcontabilmodelo2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox tbGrupos;

        public FormDREContabil()
        {
            InitializeComponent();
            // Must follow InitializeComponent because InicializaFlex adds the grid to painelGrade,
            // which has to exist by then.
            InicializaFlex();
        }

        private void InicializaFlex()
        {
            // The grid is built here in code. BeginInit/EndInit and SuspendLayout/ResumeLayout
            // bracket the property changes so they are applied together.
            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            this.fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Fill docking makes the grid take up the whole panel, so it overrides the Location
            // and Size set above once the grid is added.
            this.fg.Dock = DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            painelGrade.Controls.Add(fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);
        }

        private void FormDREContabil_Load(object sender, EventArgs e)
        {
            // The session must be set on Classe before DBRetornaValor runs the query below.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            // Returns the trade name followed by company and branch in parentheses; with empresa 1
            // and filial 2 the title gets a suffix ending in (1/2).
            string _fantasia = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            Text = Text + " - " + _fantasia;
            // Defaults the year box to the current year, which balanco reads when it builds its
            // queries.
            tbAno.Text = DateTime.Now.Year.ToString();
        }

        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            try
            {

                DialogoBox.FileName = "DREContabilFinanceiro.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";

                // Only a confirmed dialog with a non-empty file name writes the file. Any
                // exception from SaveExcel, such as a locked or read-only target, ends in the
                // permission message instead.
                if (DialogoBox.ShowDialog() == DialogResult.OK)
                    if (DialogoBox.FileName.Length > 0)
                    {                        
                        fg.SaveExcel(DialogoBox.FileName);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Colours rows. The cell being drawn gets the Azul2a style (sky-blue background, blue
        /// text) when column 3 or 4 of its row holds S. balanco writes S into the Tipo column for
        /// accounts whose code length differs from F_ULTIMO_NIVEL. Row 0, the header, is left
        /// alone.
        /// </summary>
        private void _flex_OwnerDrawCell(object sender, C1.Win.C1FlexGrid.OwnerDrawCellEventArgs e)
        {
            if (e.Row > 0)
            {
                for (int i = 1; i < fg.Rows.Count; i++)
                {
                    // Defaults to A so that an empty cell, whose ToString throws and is swallowed,
                    // never matches S.
                    string _tipo = "A";
                    try
                    {
                        _tipo = fg[e.Row, 3].ToString();
                    }
                    catch { }
                    if (_tipo == "S")
                    {
                        // Azul2a is added in balanco, which is also where this handler is wired,
                        // so the style has been created before this runs.
                        e.Style = fg.Styles["Azul2a"];
                    }

                    _tipo = "A";
                    try
                    {
                        _tipo = fg[e.Row, 4].ToString();
                    }
                    catch { }
                    if (_tipo == "S")
                    {
                        e.Style = fg.Styles["Azul2a"];
                    }
                }
            }
        }

        private void balanco()
        {
            // Removes every data row from the bottom up and keeps header row 0. Going downwards
            // keeps the remaining indices valid while rows shift.
            int _linhas = fg.Rows.Count - 1;
            for (int i = _linhas; i > 0; i--)
            {
                this.fg.RemoveItem(i);
            }
            this.fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
            this.fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Named styles for rows; only Azul2a is read by this form's drawing handler.
            this.fg.Styles.Add("Vermelho").ForeColor = Color.Red;
            this.fg.Styles.Add("Azul").ForeColor = Color.Blue;

            this.fg.Styles.Add("Branco2v").BackColor = Color.White;
            this.fg.Styles.Add("Branco2v").ForeColor = Color.Red;

            this.fg.Styles.Add("Branco2a").BackColor = Color.White;
            this.fg.Styles.Add("Branco2a").ForeColor = Color.Blue;

            this.fg.Styles.Add("Azul2v").BackColor = Color.SkyBlue;
            this.fg.Styles.Add("Azul2v").ForeColor = Color.Red;

            this.fg.Styles.Add("Azul2a").BackColor = Color.SkyBlue;
            this.fg.Styles.Add("Azul2a").ForeColor = Color.Blue;

            this.fg.Styles.Add("Branco2").BackColor = Color.White;
            this.fg.Styles.Add("Azul2").BackColor = Color.SkyBlue;

            // OwnerDraw mode is what makes the grid raise OwnerDrawCell for each cell, so the row
            // colouring depends on it.
            this.fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;
            this.fg.OwnerDrawCell += new C1.Win.C1FlexGrid.OwnerDrawCellEventHandler(this._flex_OwnerDrawCell);
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            // Column 0 is the grid's fixed column. Columns 1 to 3 hold code, title and type, and
            // columns 4 to 15 hold January to December.
            this.fg.Cols.Count = 16;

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

            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 250;
            fg.Cols[3].Width = 50;

            fg.Cols[4].Width = 110;
            fg.Cols[5].Width = 110;
            fg.Cols[6].Width = 110;
            fg.Cols[7].Width = 110;
            fg.Cols[8].Width = 110;
            fg.Cols[9].Width = 110;
            fg.Cols[10].Width = 110;
            fg.Cols[11].Width = 110;
            fg.Cols[12].Width = 110;
            fg.Cols[13].Width = 110;
            fg.Cols[14].Width = 110;
            fg.Cols[15].Width = 110;
            // Sorting, adding, deleting and editing are turned off, so rows stay in the
            // account-code order returned by the queries.
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            fg.AllowEditing = false;

            string _select = "";
            string _item = "", _item2 = "";
            int _linha = 0;
            OracleConnection c;
            OracleCommand cmd;
            OracleDataReader dr;
            Double _valor;
            int _anoNumero;
            // Only text that parses as a whole number is used as the year; 2024 gives dates such
            // as '01/03/2024' for March.
            string _ano = int.TryParse(tbAno.Text, out _anoNumero) ? _anoNumero.ToString() : "";
            // Lists the company's accounts whose code starts with 1, ordered by code. Each month
            // column is the opening balance from f_cont_saldo_anterior plus the movement from
            // f_cont_movto_conta, both taken at the first day of that month written as
            // day/month/year. The sum is formatted by to_char with group and decimal separators
            // from the Oracle session. tipo_conta is A when the code's length equals
            // F_ULTIMO_NIVEL for the company, otherwise S.
            _select = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/01/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/01/" + _ano + "', codigo), '999G999G999D99') janeiro, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/02/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/02/" + _ano + "', codigo), '999G999G999D99') fevereiro, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/03/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/03/" + _ano + "', codigo), '999G999G999D99') março, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/04/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/04/" + _ano + "', codigo), '999G999G999D99') abril, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/05/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/05/" + _ano + "', codigo), '999G999G999D99') maio, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/06/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/06/" + _ano + "', codigo), '999G999G999D99') junho, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/07/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/07/" + _ano + "', codigo), '999G999G999D99') julho, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/08/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/08/" + _ano + "', codigo), '999G999G999D99') agosto, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/09/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/09/" + _ano + "', codigo), '999G999G999D99') setembro, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/10/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/10/" + _ano + "', codigo), '999G999G999D99') outubro, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/11/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/11/" + _ano + "', codigo), '999G999G999D99') novembro, to_char(f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/12/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/12/" + _ano + "', codigo), '999G999G999D99') dezembro from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) in (1)  ORDER BY to_char(a.codigo)";

            // A fresh connection and command are taken from Classe for each of the two queries.
            c = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(_select);
            cmd.Connection = c;
            cmd.CommandType = System.Data.CommandType.Text;


            try
            {
                //Abrindo a Conexao
                c.Open();


                //Criando o DataReader e atribuindo o comando
                dr = Classe.DBReader();
                dr = cmd.ExecuteReader();

                while (dr.Read())
                {
                    _item = "";
                    // Parses the twelve formatted month texts back into numbers. This needs the
                    // separators produced by to_char to be readable under the current culture;
                    // otherwise Convert throws and the catch below shows the error.
                    _valor = Convert.ToDouble(dr["janeiro"]) +
                            Convert.ToDouble(dr["fevereiro"]) +
                            Convert.ToDouble(dr["março"]) +
                            Convert.ToDouble(dr["abril"]) +
                            Convert.ToDouble(dr["maio"]) +
                            Convert.ToDouble(dr["junho"]) +
                            Convert.ToDouble(dr["julho"]) +
                            Convert.ToDouble(dr["agosto"]) +
                            Convert.ToDouble(dr["setembro"]) +
                            Convert.ToDouble(dr["outubro"]) +
                            Convert.ToDouble(dr["novembro"]) +
                            Convert.ToDouble(dr["dezembro"]);

                    // Rows are skipped when the twelve months sum to zero, not only when all of
                    // them are zero. For example, January 150.00 and February -150.00 with every
                    // other month 0 sum to 0, so the account is left out.
                    if (_valor != 0)
                    {
                        // The leading tab puts an empty value into fixed column 0 so the code
                        // lands in column 1; AddItem splits the text at each tab into the row's
                        // cells.
                        _item = "\t" +
                            dr["codigo"] + 
                            "\t" + dr["titulo"] + 
                            "\t" + dr["tipo_conta"] + 
                            "\t" + dr["janeiro"] + 
                            "\t" + dr["fevereiro"] +
                            "\t" + dr["março"] +
                            "\t" + dr["abril"] +
                            "\t" + dr["maio"] +
                            "\t" + dr["junho"] +
                            "\t" + dr["julho"] +
                            "\t" + dr["agosto"] +
                            "\t" + dr["setembro"] +
                            "\t" + dr["outubro"] +
                            "\t" + dr["novembro"] +
                            "\t" + dr["dezembro"];
                        fg.AddItem(_item);
                    }

                    // Set for every row read, shown or not, so the blank row below is added
                    // whenever the first query returned anything.
                    _linha = 1;
                }
            }
            catch (Exception ex)
            {
                // The message shows the full exception. Rows already added stay in the grid, and
                // the method carries on with the second query.
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                c.Dispose();
                c.Close();
            }

            cmd.Dispose();
            c.Dispose();
            c.Close();

            if (_linha == 1)
            {
                // _item2 is never filled, so this adds an empty row that separates the code-1
                // accounts from the code-2 accounts.
                fg.AddItem(_item2);
            }
            // Reset so the second query starts with no rows counted.
            _linha = 0;


            // Same query for accounts whose code starts with 2, except that each monthly sum is
            // multiplied by -1 before formatting, so a balance of -500.00 shows as 500.00.
            _select = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/01/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/01/"+ _ano + "', codigo))*-1, '999G999G999D99') janeiro, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/02/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/02/" + _ano + "', codigo))*-1, '999G999G999D99') fevereiro, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/03/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/03/" + _ano + "', codigo))*-1, '999G999G999D99') março, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/04/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/04/" + _ano + "', codigo))*-1, '999G999G999D99') abril, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/05/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/05/" + _ano + "', codigo))*-1, '999G999G999D99') maio, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/06/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/06/" + _ano + "', codigo))*-1, '999G999G999D99') junho, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/07/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/07/" + _ano + "', codigo))*-1, '999G999G999D99') julho, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/08/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/08/" + _ano + "', codigo))*-1, '999G999G999D99') agosto, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/09/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/09/" + _ano + "', codigo))*-1, '999G999G999D99') setembro, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/10/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/10/" + _ano + "', codigo))*-1, '999G999G999D99') outubro, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/11/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/11/" + _ano + "', codigo))*-1, '999G999G999D99') novembro, to_char((f_cont_saldo_anterior(null, a.empresa, " + _filial + ", '01/12/" + _ano + "',  codigo) + f_cont_movto_conta(null, a.empresa," + _filial + ", '01/12/" + _ano + "', codigo))*-1, '999G999G999D99') dezembro from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) in (2)  ORDER BY to_char(a.codigo)";

            c = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(_select);
            cmd.Connection = c;
            cmd.CommandType = System.Data.CommandType.Text;


            try
            {
                //Abrindo a Conexao
                c.Open();


                //Criando o DataReader e atribuindo o comando
                dr = Classe.DBReader();
                dr = cmd.ExecuteReader();

                while (dr.Read())
                {
                    _item = "";
                    _valor = Convert.ToDouble(dr["janeiro"]) +
                            Convert.ToDouble(dr["fevereiro"]) +
                            Convert.ToDouble(dr["março"]) +
                            Convert.ToDouble(dr["abril"]) +
                            Convert.ToDouble(dr["maio"]) +
                            Convert.ToDouble(dr["junho"]) +
                            Convert.ToDouble(dr["julho"]) +
                            Convert.ToDouble(dr["agosto"]) +
                            Convert.ToDouble(dr["setembro"]) +
                            Convert.ToDouble(dr["outubro"]) +
                            Convert.ToDouble(dr["novembro"]) +
                            Convert.ToDouble(dr["dezembro"]);

                    // The zero-sum test runs on the sign-flipped values, which gives the same
                    // result as testing them before the flip.
                    if (_valor != 0)
                    {
                        _item = "\t" +
                            dr["codigo"] +
                            "\t" + dr["titulo"] +
                            "\t" + dr["tipo_conta"] +
                            "\t" + dr["janeiro"] +
                            "\t" + dr["fevereiro"] +
                            "\t" + dr["março"] +
                            "\t" + dr["abril"] +
                            "\t" + dr["maio"] +
                            "\t" + dr["junho"] +
                            "\t" + dr["julho"] +
                            "\t" + dr["agosto"] +
                            "\t" + dr["setembro"] +
                            "\t" + dr["outubro"] +
                            "\t" + dr["novembro"] +
                            "\t" + dr["dezembro"];
                        fg.AddItem(_item);
                    }

                    _linha = 1;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                c.Dispose();
                c.Close();
            }

            // The command and connection are released here on both paths, after a successful read
            // and after the catch above has run.
            cmd.Dispose();
            c.Dispose();
            c.Close();



        }



    }
}
