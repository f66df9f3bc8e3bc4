/*
 * Shows a read-only grid listing the account movements behind one line of a realized cash-flow
 * report, for a company, branch, date range and cost-account title given to the constructor. The
 * constructor stores these values, builds the form and then adds the grid to its panel. On load,
 * the form sets the database session, adds the company name to the title and calls Preenche.
 * Preenche picks one of three SQL queries by the account title, fills the grid from it and adds a
 * total row. Double-clicking a row with a title number opens the payable or receivable title
 * consultation form, chosen by the sign of the value.
 */
using System;
using System.ComponentModel;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using ClasseBelvebex;
using System.Diagnostics.Eventing.Reader;
using System.Data;
using System.Globalization;
using Microsoft.VisualBasic;
using System.Data.OleDb;



namespace Belvebex.View
{
    public class FormFluxoRealizadoDetails : Form
    {
        /// <summary>
        /// Company code. It is put straight into the query text and the title lookup.
        /// </summary>
        private int _empresa;
        /// <summary>
        /// Branch code. In the queries, -1 matches every branch: "(a.filial = -1) or (-1 = -1)" is
        /// true for all rows.
        /// </summary>
        private int _filial;
        private readonly DataSet ds = new DataSet();
        private OracleDataAdapter adapter;
        /// <summary>
        /// Gives the session, connection, command and single-value lookups used by this form.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private C1FlexGrid fg;
        private DataTable dt = new DataTable();
        /// <summary>
        /// Report mode. 1 stretches the end date to the last day of its month; 2 uses the exact
        /// range. Parameters are bound only for these two values.
        /// </summary>
        private int tiporel;
        /// <summary>
        /// The two dates are kept as strings and bound as query parameters, not joined into the SQL
        /// text.
        /// </summary>
        private string datainicial = "";
        private string datafinal = "";
        private string codigoconta = "";
        /// <summary>
        /// Its exact text picks the query in Preenche. Two fixed titles choose the "without cost
        /// account" queries; any other text filters by codigoconta.
        /// </summary>
        private string tituloconta = "";
        private IContainer components;
        private Panel painelGrade;

        /// <summary>
        /// InitializeComponent must run before InicializaFlex, because InicializaFlex adds the grid
        /// to painelGrade, which exists only after InitializeComponent.
        /// </summary>
        public FormFluxoRealizadoDetails(int empresa, int filial, string dataini, string datafin, string codigo, string nomeconta,int tipo)
        {
            _empresa = empresa;
            _filial = filial;
            datainicial = dataini;
            datafinal = datafin;
            codigoconta = codigo;
            tituloconta = nomeconta;
            tiporel = tipo;

            InitializeComponent();
            InicializaFlex();
        }

        private void FormFluxoRealizadoDetails_Load(object sender, EventArgs e)
        {
            // The session must be set before the lookup below and before Preenche run their
            // queries.
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            string empresanome;
            // Matches the row for either the requested branch or the configured current branch,
            // and formats it as name(company/branch) for the title.
            empresanome = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and ((filial = " + _filial + ") or (filial = " + BelvebexConecta.Default.CodigoFilial + "))");

            this.Text = this.Text + " - " + empresanome;

            Preenche();

            // The handler is attached only after the grid is filled.
            fg.BeforeDoubleClick += _fluxo_BeforeDoubleClick;
        }

        /// <summary>
        /// Column 5 holds the title number, column 4 the formatted value and the hidden column 7
        /// the branch. Preenche sets this layout.
        /// </summary>
        void _fluxo_BeforeDoubleClick(object sender, BeforeMouseDownEventArgs e)
        {
            // Clearing TopMost lets the consultation form opened below come in front of this one.
            TopMost = false;
            try
            {
                // Only rows with a title number open a consultation. Untitled movements and the
                // total row have nothing in this column.
                if (fg[fg.Row, 5].ToString().Length > 0)
                {
                    // A negative value opens the payable-title form; zero or positive opens the
                    // receivable form. Both branches store the title in the same shared field.
                    double valor = Convert.ToDouble(fg[fg.Row, 4].ToString());
                    if (valor < 0)
                    {
                        BelvebexConecta.Default.empresaConsulta = _empresa;
                        // The branch comes from the row, not from _filial, so an all-branches (-1)
                        // list still opens the right title.
                        BelvebexConecta.Default.filialConsulta = Convert.ToInt32(fg[fg.Row, 7].ToString());
                        BelvebexConecta.Default.tituloPagarConsulta = fg[fg.Row, 5].ToString();
                        Belvebex.Default.CriaInstancia("FormConsultaTituloPagar");
                    }
                    else
                    {
                        BelvebexConecta.Default.empresaConsulta = _empresa;
                        BelvebexConecta.Default.filialConsulta = Convert.ToInt32(fg[fg.Row, 7].ToString());
                        BelvebexConecta.Default.tituloPagarConsulta = fg[fg.Row, 5].ToString();
                        Belvebex.Default.CriaInstancia("FormConsultaTituloReceber");
                    }
                }
            }
            catch
            {
            }

        }
        
        /// <summary>
        /// Clears the grid, sets styles and columns, runs the chosen query and adds one row per
        /// record plus a final total row.
        /// </summary>
        private void Preenche()
        {
            int linhas = fg.Rows.Count;
            linhas = linhas - 1;

            // Removes from the bottom up to row 1, so the header row 0 stays. With 4 rows, rows 3,
            // 2 and 1 are removed.
            for (int i = linhas; i > 0; --i)
            {
                fg.RemoveItem(i);
            }

            fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            fg.Styles.Add("Vermelho").ForeColor = Color.Red;
            fg.Styles.Add("Azul").ForeColor = Color.Blue;
            fg.Styles.Add("Branco2v").BackColor = Color.White;
            fg.Styles.Add("Branco2v").ForeColor = Color.Red;
            fg.Styles.Add("Branco2a").BackColor = Color.White;
            fg.Styles.Add("Branco2a").ForeColor = Color.Blue;
            fg.Styles.Add("Azul2v").BackColor = Color.SkyBlue;
            fg.Styles.Add("Azul2v").ForeColor = Color.Red;
            fg.Styles.Add("Azul2a").BackColor = Color.SkyBlue;
            fg.Styles.Add("Azul2a").ForeColor = Color.Blue;

            fg.Styles.Add("Branco2").BackColor = Color.White;
            fg.Styles.Add("Azul2").BackColor = Color.SkyBlue;

            fg.DrawMode = DrawModeEnum.OwnerDraw;
            fg.VisualStyle = VisualStyle.Office2007Blue;

            // Eight columns: 0 is a narrow spacer, 1–5 are shown, 6 is empty and 7 holds the
            // branch for the double-click handler.
            fg.Cols.Count = 8;
            fg[0, 1] = "Conta";
            fg[0, 2] = "Emissão";
            fg[0, 3] = "Histórico";
            fg[0, 4] = "Valor";
            fg[0, 5] = "Título";
            fg.Cols[0].Width = 5;
            fg.Cols[1].Width = 150;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 350;
            fg.Cols[4].Width = 110;
            fg.Cols[5].Width = 110;
            fg.Cols[6].Visible = false;
            fg.Cols[7].Visible = false;
            fg.AllowEditing = false; // Deixo o FluxoRealizado só de consulta
            fg.AllowAddNew = false; // Deixo o FluxoRealizado só de consulta
            fg.AllowDelete = false; // Deixo o FluxoRealizado só de consulta
            fg.AllowEditing = false;
            
            string sql = "";
            string text = "";
            double totalvalor = 0;
            bool usacodigoconta = false;

            sql = "";

            // For titles with no cost-account link, positive movements are checked against the
            // receivable links and negative ones against the payable links. The two sets are
            // joined with union all.
            if (tituloconta == "Títulos sem Conta de Custos")
            {
                sql = "select a.conta||' - '||b.NOME conta,    a.emissao, a.historico,    a.VALOR,    a.titulo, to_char(a.emissao, 'dd/mm/yyyy') emissao1, a.filial " + 
                    " from cpag_movto_conta a, cont_conta_banco b ";
                if (tiporel == 1)
                {
                    // last_day moves the end to the month's last day, so any date in the final
                    // month covers the whole month.
                    sql = sql + "   where trunc(emissao) between :datainicial and last_day(:datafinal) ";
                }
                if (tiporel == 2)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and :datafinal ";
                }

                // Movements are joined to their bank account by company, branch and account code,
                // so the first column reads "code - name".
                sql = sql + "   AND a.EMPRESA =  " + _empresa + 
                    "   and ((a.filial  = " + _filial + ") or (" + _filial + " = -1)) " + 
                    "   and a.empresa = b.empresa " + 
                    "   and a.filial  = b.filial " + 
                    "   and a.conta   = b.codigo " + 
                    "   and a.valor   > 0 " +
                    "   and a.titulo  is not null " + 
                    "   and not exists" +
                    "(select 1 " +
                    "   from crec_titulo_conta_custo c " +
                    "   where c.empresa = a.empresa " +
                    "   and c.filial    = a.filial " +
                    "   and c.titulo    = a.titulo " + 
                    "   and rownum = 1) " + 
                    "   union all " + 
                    "   select a.conta||' - '||b.NOME conta,    a.emissao, a.historico,    a.VALOR,    a.titulo, to_char(a.emissao, 'dd/mm/yyyy') emissao1, a.filial " + 
                    " from cpag_movto_conta a, cont_conta_banco b ";
                if (tiporel == 1)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and last_day(:datafinal) ";
                }
                if (tiporel == 2)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and :datafinal ";
                }

                sql = sql + "   AND a.EMPRESA =  " + _empresa + 
                    "   and ((a.filial  = " + _filial + ") or (" + _filial + " = -1)) " + 
                    "   and a.empresa = b.empresa " + 
                    "   and a.filial  = b.filial " + 
                    "   and a.conta   = b.codigo " + 
                    "   and a.valor   < 0 " + 
                    "   and a.titulo  is not null " +
                    "   and not exists" +
                    "(select 1 " +
                    "   from cpag_titulo_conta_custo c " +
                    "   where c.empresa = a.empresa " +
                    "   and c.filial    = a.filial " +
                    "   and c.titulo    = a.titulo " +
                    "   and rownum = 1) " +
                    "  order by emissao"; 

            
            }
            else
            {


            // Movements with neither a title nor a cost account.
            if (tituloconta == "Movimentos sem Conta de Custos")
            {
                sql = "   select a.conta||' - '||b.NOME conta,    a.emissao, a.historico, a.VALOR, a.titulo, to_char(a.emissao, 'dd/mm/yyyy') emissao1, a.filial " +
                    " from cpag_movto_conta a, cont_conta_banco b ";
                if (tiporel == 1)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and last_day(:datafinal) ";
                }
                if (tiporel == 2)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and :datafinal ";
                }

                sql = sql + "   AND a.EMPRESA =  " + _empresa + 
                    "   and ((a.filial  = " + _filial + ") or (" + _filial + " = -1)) " + 
                    "   and a.empresa = b.empresa " +
                    "   and a.filial  = b.filial " +
                    "   and a.conta   = b.codigo " +
                    "   and a.titulo  is null " + 
                    "   and a.conta_custo is null " +
                    "   order by emissao"; 
            }
            else
            {


                // The only branch that uses :codigoconta, so only it binds that parameter below.
                usacodigoconta = true;
                // Here the value comes from a database function given the title, the account code,
                // the issue date and the raw value. The other branches show a.VALOR as stored.
                sql = "select a.conta||' - '||b.NOME conta,    a.emissao, a.historico,    f_crec_valor_fluxo_custo(a.empresa, a.filial, a.titulo, :codigoconta, trunc(a.emissao), trunc(a.emissao), a.valor) VALOR,    a.titulo, to_char(a.emissao, 'dd/mm/yyyy') emissao1, a.filial " +
                    " from cpag_movto_conta a, cont_conta_banco b ";
                if (tiporel == 1)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and last_day(:datafinal) ";
                }
                if (tiporel == 2)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and :datafinal ";
                }

                // Positive movements whose receivable title has a cost account starting with the
                // given code (prefix match with like ...||'%').
                sql = sql + "   AND a.EMPRESA =  " + _empresa + 
                    "   and ((a.filial  = " + _filial + ") or (" + _filial + " = -1)) " + 
                    "   and a.empresa = b.empresa " +
                    "   and a.filial  = b.filial " +
                    "   and a.conta   = b.codigo " +
                    "   and a.valor   > 0 " +
                    "   and exists" +
                    "(select 1 " +
                    "   from crec_titulo_conta_custo c " +
                    "   where c.empresa = a.empresa " +
                    "   and c.filial    = a.filial " +
                    "   and c.titulo    = a.titulo " +
                    "   and c.conta_custo like f_sist_tira_char(:codigoconta)||'%'" +
                    "   and rownum = 1) " +
                    "   union all " +
                    "   select a.conta||' - '||b.NOME conta,    a.emissao, a.historico,    f_cpag_valor_fluxo_custo(a.empresa, a.filial, a.titulo, :codigoconta, trunc(a.emissao), trunc(a.emissao), a.valor) VALOR,    a.titulo, to_char(a.emissao, 'dd/mm/yyyy') emissao1, a.filial " +  
                    " from cpag_movto_conta a, cont_conta_banco b ";
                if (tiporel == 1)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and last_day(:datafinal) ";
                }
                if (tiporel == 2)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and :datafinal ";
                }

                // The same prefix match for negative movements through the payable title links.
                sql = sql + "   AND a.EMPRESA =  " + _empresa + 
                    "   and ((a.filial  = " + _filial + ") or (" + _filial + " = -1)) " + 
                    "   and a.empresa = b.empresa " +
                    "   and a.filial  = b.filial " +
                    "   and a.conta   = b.codigo " +
                    "   and a.valor   < 0 " +
                    "   and exists" +
                    "(select 1 " +
                    "   from cpag_titulo_conta_custo c " +
                    "   where c.empresa = a.empresa " +
                    "   and c.filial    = a.filial " +
                    "   and c.titulo    = a.titulo " +
                    "   and c.conta_custo like f_sist_tira_char(:codigoconta)||'%'" +
                    "   and rownum = 1) " + 
                    "   union all " +
                    "   select a.conta||' - '||b.NOME conta,    a.emissao, a.historico, a.VALOR, a.titulo, to_char(a.emissao, 'dd/mm/yyyy') emissao1, a.filial " +
                    " from cpag_movto_conta a, cont_conta_banco b ";
                if (tiporel == 1)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and last_day(:datafinal) ";
                }
                if (tiporel == 2)
                {
                    sql = sql + "   where trunc(emissao) between :datainicial and :datafinal ";
                }

                // The third part adds untitled movements whose own cost account matches the
                // prefix.
                sql = sql + "   AND a.EMPRESA =  " + _empresa + 
                    "   and ((a.filial  = " + _filial + ") or (" + _filial + " = -1)) " + 
                    "   and a.empresa = b.empresa " +
                    "   and a.filial  = b.filial " +
                    "   and a.conta   = b.codigo " +
                    "   and a.titulo  is null " +
                    "   and a.conta_custo like f_sist_tira_char(:codigoconta)||'%'" +
                    "   order by emissao"; 
            }
            }

            

            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando(sql);
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.Text;
            // The parameter names match the :datainicial and :datafinal placeholders. A null date
            // is bound as an empty string.
            if (tiporel == 1 || tiporel == 2)
            {
                Comando.Parameters.AddWithValue("datainicial", datainicial ?? "");
                Comando.Parameters.AddWithValue("datafinal", datafinal ?? "");
            }
            if (usacodigoconta)
            {
                Comando.Parameters.AddWithValue("codigoconta", codigoconta ?? "");
            }

            try
            {
                Conexao.Open();
                // The reader from DBReader is replaced at once by the one from ExecuteReader.
                OracleDataReader oradata = Classe.DBReader();
                oradata = Comando.ExecuteReader();


                while (oradata.Read())
                {
                    text = "";

                    // Tabs fill columns 0–7 in order, with "\t\t" leaving column 6 empty. The
                    // value uses the pt-BR N format, so -1234.5 shows as "-1.234,50".
                    text = "\t" + oradata["conta"] + "\t" + oradata["emissao1"] + "\t" + oradata["historico"] + "\t" + String.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", oradata["valor"]) + "\t" + oradata["titulo"] + "\t\t" + oradata["filial"];
                    fg.AddItem(text);

                    // The total adds the raw value, not the formatted text, so rounding or locale
                    // does not change it.
                    totalvalor = totalvalor + Convert.ToDouble(oradata["valor"]);
                }
            }
            catch (Exception ex)
            {
                // The error is shown and the objects are released, but execution then goes on
                // below.
                MessageBox.Show("Erro: 1 " + ex);
                Comando.Dispose();
                Conexao.Dispose();
                Conexao.Close();
            }

            Comando.Dispose();
            Conexao.Dispose();
            Conexao.Close();

            // Added even after a failure, with the sum of the rows read so far. "TOTAL" goes in
            // column 2 and the sum in column 4, under "Valor".
            text = "\t\tTOTAL\t\t" + String.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalvalor);
            fg.AddItem(text);
        }

        #region Inicializacao Objetos

        /// <summary>
        /// Creates the grid and puts it inside painelGrade, so InitializeComponent must have
        /// created the panel first.
        /// </summary>
        private void InicializaFlex()
        {
            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            // 
            // fg
            // 
            this.fg.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom) | AnchorStyles.Left) | AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Fill docking makes the grid take up the whole panel, so the Location and Size above
            // do not set its final placement.
            this.fg.Dock = DockStyle.Fill;
            this.fg.VisualStyle = VisualStyle.Office2007Blue;
            this.painelGrade.Controls.Add(this.fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);                                               // Deixa o Layout do FluxoRealizado Ativo
            
        }

        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the white panel that fills the form and holds the grid, and wires the Load
        /// handler.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormFluxoRealizadoDetails));
            this.painelGrade = new System.Windows.Forms.Panel();
            this.SuspendLayout();
            // 
            // painelGrade
            // 
            this.painelGrade.BackColor = System.Drawing.Color.White;
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(814, 461);
            this.painelGrade.TabIndex = 23;
            // 
            // FormFluxoRealizadoDetails
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(814, 461);
            this.Controls.Add(this.painelGrade);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormFluxoRealizadoDetails";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Fluxo Realizado - Detalhes";
            this.Load += new System.EventHandler(this.FormFluxoRealizadoDetails_Load);
            this.ResumeLayout(false);
        }
    }
}
