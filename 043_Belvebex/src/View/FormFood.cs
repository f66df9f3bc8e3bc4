/*
 * Runs a restaurant table screen. On load it reads the session, company and branch from
 * BelvebexConecta.Default, sets up two C1FlexGrid grids built in code, fills two payment-type
 * combos from crec_tipo_baixa, and builds five tile bars of twelve tables each. Each tile is
 * coloured from Oracle queries on coml_pedido and coml_pedido_itens. A single click copies the
 * table number into pdMesa; a double click looks up the open order and calls ExecutaPrograma with
 * "2500". BuscaPedido and PreencheTilebar both write the current table and order into the shared
 * BelvebexConecta.Default settings, so whichever ran last decides what the launched program sees.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Data.OracleClient;
using DevExpress.XtraEditors;

namespace Belvebex.View
{
    public partial class FormFood : Form
    {
        /// <summary>
        /// Database helper that supplies connections, commands and single-value lookups; its Sessao
        /// is copied from BelvebexConecta.Default before each query in this form.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Copied from BelvebexConecta.Default in FormFood_Load and passed on to Classe.
        /// </summary>
        private string Sessao = "";
        public int CodigoCliente;
        public string CodigoPrograma = "";
        public string DescricaoPrograma = "";
        public string PathPrograma = "";
        public string StringConexao = "";
        /// <summary>
        /// Company and branch codes read in FormFood_Load; every coml_pedido query here filters on
        /// both, so they stay 0 until Load has run.
        /// </summary>
        private int _empresa;
        private int _filial;
        private double valor_recebido;
        /// <summary>
        /// These instances are replaced in InicializaFlex, so the objects created here are never
        /// added to the form.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        private C1.Win.C1FlexGrid.C1FlexGrid fgplano = new C1.Win.C1FlexGrid.C1FlexGrid();
        /// <summary>
        /// One group per tile bar; criatilebar reuses these five objects on every rebuild, emptying
        /// and refilling their items instead of creating new groups.
        /// </summary>
        private DevExpress.XtraBars.Navigation.TileBarGroup group1 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private DevExpress.XtraBars.Navigation.TileBarGroup group2 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private DevExpress.XtraBars.Navigation.TileBarGroup group3 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private DevExpress.XtraBars.Navigation.TileBarGroup group4 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private DevExpress.XtraBars.Navigation.TileBarGroup group5 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private String erro_recebido = "N";

        private System.ComponentModel.IContainer components;
        private DevExpress.XtraEditors.SimpleButton btChamaMesa;
        private DevExpress.XtraEditors.SimpleButton btAtualizar;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.TextBox pdMesa;
        private System.Windows.Forms.Panel panel2;
        private DevExpress.XtraEditors.SimpleButton btBalcao;
        private DevExpress.XtraEditors.SimpleButton btConfere;
        private DevExpress.XtraEditors.SimpleButton btReceber;
        private System.Windows.Forms.TabControl tabControl1;
        private System.Windows.Forms.TabPage tabPage1;
        private DevExpress.XtraBars.Navigation.TileBar tileBar5;
        private DevExpress.XtraBars.Navigation.TileBar tileBar4;
        private DevExpress.XtraBars.Navigation.TileBar tileBar3;
        private DevExpress.XtraBars.Navigation.TileBar tileBar2;
        private DevExpress.XtraBars.Navigation.TileBar tileBar1;
        private System.Windows.Forms.TabPage tabPage3;
        private System.Windows.Forms.Panel painelGrid;
        public System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label pdValorSaldo;
        private System.Windows.Forms.Label pdValorItem;
        public System.Windows.Forms.Label LblValorItem;
        private DevExpress.XtraEditors.SimpleButton btEfetivar;
        public System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label pdTroco;
        public System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox pdRecebido;
        internal System.Windows.Forms.Timer TempoparaChat;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private DevExpress.XtraEditors.SimpleButton pdVoltar;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Panel painelGridPlano;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.ComboBox cbCliente;
        private DevExpress.XtraEditors.SimpleButton btBaixaPlano;
        private DevExpress.XtraEditors.SimpleButton btBuscaPlano;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label label14;
        private DevExpress.XtraEditors.SimpleButton btZerarSaldo;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItem1;
        private System.Windows.Forms.ToolStripMenuItem mnuTrocarMesa;
        private DevExpress.XtraEditors.SimpleButton btTrocarMesa;
        private DevExpress.XtraEditors.SimpleButton btConferenciaSaldo;
        public System.Windows.Forms.Label lblHoraCozinha;
        public System.Windows.Forms.Label label1;
        public System.Windows.Forms.Label lblHoraPedido;
        public System.Windows.Forms.Label label16;
        private System.Windows.Forms.RichTextBox tbObsConferencia;
        private System.Windows.Forms.Label label15;
        public System.Windows.Forms.Label label17;
        private System.Windows.Forms.TextBox pdDesconto;
        public System.Windows.Forms.Label label18;
        private System.Windows.Forms.ComboBox cbFormaPagto;
        private System.Windows.Forms.TextBox pdFormaPagto2;
        private System.Windows.Forms.ComboBox cbFormaPagto2;
        public System.Windows.Forms.Label label19;
        private System.Windows.Forms.TextBox pdFormaPagto1;
        private DevExpress.XtraEditors.SimpleButton btParcialCaixa;


        /// <summary>
        /// InicializaFlex must come after InitializeComponent because it adds the grids to
        /// painelGrid and painelGridPlano, which that call creates.
        /// </summary>
        public FormFood()
        {
            InitializeComponent();
            InicializaFlex();
        }
        private void InicializaFlex()
        {
            // Dock = Fill below stretches the grid over its whole panel, so the Location and Size
            // given here do not decide its final bounds.
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
           // Layout is suspended while the grid is configured and resumed with false, so no layout
           // pass is forced at that point.
           this.SuspendLayout();
            //
            // fg
            //
            this.fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                        | System.Windows.Forms.AnchorStyles.Left) 
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                    "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highli" +
                    "ght;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                    "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeCo" +
                    "lor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Bac" +
                    "kColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;Fo" +
                    "reColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4" +
                    "{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark" +
                    ";ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            // The grid only becomes visible once it is added to the panel; the tab that holds
            // painelGrid decides when it is shown.
            painelGrid.Controls.Add(fg);

            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
          this.ResumeLayout(false);

            // The plan grid repeats the same setup and is hosted in painelGridPlano instead.
            fgplano = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fgplano)).BeginInit();
            this.SuspendLayout();
            //
            // fgplano
            //
            this.fgplano.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fgplano.BackColor = System.Drawing.SystemColors.Window;
            this.fgplano.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgplano.Location = new System.Drawing.Point(8, 32);
            this.fgplano.Name = "fgplano";
            this.fgplano.Size = new System.Drawing.Size(536, 280);
            this.fgplano.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                    "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highli" +
                    "ght;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                    "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeCo" +
                    "lor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Bac" +
                    "kColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;Fo" +
                    "reColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4" +
                    "{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark" +
                    ";ForeColor:Black;}\t");
            this.fgplano.TabIndex = 0;
            this.fgplano.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgplano.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            painelGridPlano.Controls.Add(fgplano);

            ((System.ComponentModel.ISupportInitialize)(this.fgplano)).EndInit();
            this.ResumeLayout(false);
        }
        /// <summary>
        /// Rebuilds all five tile bars: each group is detached and reattached, all groups are
        /// emptied, then tiles for tables 1 to 60 are created in order, twelve per bar. Every
        /// PreencheTilebar call opens its own connection and queries, so one rebuild makes at least
        /// sixty database round trips.
        /// </summary>
        private void criatilebar()
        {
            // Any exception from Remove is swallowed, so the Add that follows still runs and the
            // group ends up attached either way.
            try { this.tileBar1.Groups.Remove(group1); } catch { }
            this.tileBar1.Groups.Add(group1);
            group1.Text = "";

            try { this.tileBar2.Groups.Remove(group2); } catch { }
            this.tileBar2.Groups.Add(group2);
            group2.Text = "";

            try { this.tileBar3.Groups.Remove(group3); } catch { }
            this.tileBar3.Groups.Add(group3);
            group3.Text = "";

            try { this.tileBar4.Groups.Remove(group4); } catch { }
            this.tileBar4.Groups.Add(group4);
            group4.Text = "";

            try { this.tileBar5.Groups.Remove(group5); } catch { }
            this.tileBar5.Groups.Add(group5);
            group5.Text = "";

            // Emptying uses group1's count for all five groups, which works while every group
            // receives the same twelve tiles. The loop runs s + 1 times; with s = 12, the
            // thirteenth pass finds group1 empty, RemoveAt throws, and the catch ends that pass.
            // One try covers all five removals, so a throw in an earlier group skips the later
            // groups for that pass.
            int s = 0;
            s = group1.Items.Count;

            for (int i = 0; i <= s; i++)
            {
                try{
                    group1.Items.RemoveAt(0);
                    group2.Items.RemoveAt(0);
                    group3.Items.RemoveAt(0);
                    group4.Items.RemoveAt(0);
                    group5.Items.RemoveAt(0);
                } catch{ }
             }

            //Grupo 1
            PreencheTilebar("1", 1);
            PreencheTilebar("2", 1);
            PreencheTilebar("3", 1);
            PreencheTilebar("4", 1);
            PreencheTilebar("5", 1);
            PreencheTilebar("6", 1);
            PreencheTilebar("7", 1);
            PreencheTilebar("8", 1);
            PreencheTilebar("9", 1);
            PreencheTilebar("10", 1);
            PreencheTilebar("11", 1);
            PreencheTilebar("12", 1);

            //Grupo 2
            PreencheTilebar("13", 2);
            PreencheTilebar("14", 2);
            PreencheTilebar("15", 2);
            PreencheTilebar("16", 2);
            PreencheTilebar("17", 2);
            PreencheTilebar("18", 2);
            PreencheTilebar("19", 2);
            PreencheTilebar("20", 2);
            PreencheTilebar("21", 2);
            PreencheTilebar("22", 2);
            PreencheTilebar("23", 2);
            PreencheTilebar("24", 2);

            //  Grupo 3
            PreencheTilebar("25", 3);
            PreencheTilebar("26", 3);
            PreencheTilebar("27", 3);
            PreencheTilebar("28", 3);
            PreencheTilebar("29", 3);
            PreencheTilebar("30", 3);
            PreencheTilebar("31", 3);
            PreencheTilebar("32", 3);
            PreencheTilebar("33", 3);
            PreencheTilebar("34", 3);
            PreencheTilebar("35", 3);
            PreencheTilebar("36", 3);

            // Grupo 4
            PreencheTilebar("37", 4);
            PreencheTilebar("38", 4);
            PreencheTilebar("39", 4);
            PreencheTilebar("40", 4);
            PreencheTilebar("41", 4);
            PreencheTilebar("42", 4);
            PreencheTilebar("43", 4);
            PreencheTilebar("44", 4);
            PreencheTilebar("45", 4);
            PreencheTilebar("46", 4);
            PreencheTilebar("47", 4);
            PreencheTilebar("48", 4);

            //Grupo 5
            PreencheTilebar("49", 5);
            PreencheTilebar("50", 5);
            PreencheTilebar("51", 5);
            PreencheTilebar("52", 5);
            PreencheTilebar("53", 5);
            PreencheTilebar("54", 5);
            PreencheTilebar("55", 5);
            PreencheTilebar("56", 5);
            PreencheTilebar("57", 5);
            PreencheTilebar("58", 5);
            PreencheTilebar("59", 5);
            PreencheTilebar("60", 5);

        }

        /// <summary>
        /// Session, company and branch are read before anything else because criatilebar, called
        /// last, filters every order query by _empresa and _filial.
        /// </summary>
        private void FormFood_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Leaves a single hidden column and a single row, so the grid starts with no visible
            // data.
            fg.Cols.Count = 1;
            fg.Cols[0].Visible = false;
            fg.Rows.Count = 1;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            fg.Styles.Highlight.BackColor = System.Drawing.Color.Blue;
            fg.Styles.Highlight.ForeColor = System.Drawing.Color.White;
            fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            fg.Enabled = true;

            // Grid dos planos
            fgplano.Cols.Count = 1;
            fgplano.Cols[0].Visible = false;
            fgplano.Rows.Count = 1;
            fgplano.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            fgplano.Styles.Highlight.BackColor = System.Drawing.Color.Blue;
            fgplano.Styles.Highlight.ForeColor = System.Drawing.Color.White;
            fgplano.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always;
            fgplano.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            fgplano.Enabled = true;

            //Preenche as formas de recebimento
            string sql = "select codigo, descricao||' ('||codigo||')' nome from crec_tipo_baixa  order by 2";
            Belvebex.Default.PreencherCbo(cbFormaPagto, "codigo", "nome", sql);
            // The decimal literal 1M is the value matched against the codigo column of the loaded
            // rows, so the combo starts on the entry with code 1.
            cbFormaPagto.SelectedValue = 1M;

            // The second payment combo is filled from the same query and starts on the same entry.
            Belvebex.Default.PreencherCbo(cbFormaPagto2, "codigo", "nome", sql);
            cbFormaPagto2.SelectedValue = 1M;

            // Built last, once _empresa and _filial hold the values its queries need.
            criatilebar();

        }

        /// <summary>
        /// Opens the order program for the table in pdMesa after two checks and a Yes/No prompt.
        /// BelvebexConecta.Default.mesa and programa are set before the prompt, so they change even
        /// when the user answers No.
        /// </summary>
        private void btChamaMesa_Click(object sender, EventArgs e)
        {
            if (pdMesa.Text == string.Empty)
            {
                MessageBox.Show("Nenhuma Comanda / Mesa foi selecionada.", "Selecionar Comanda / Mesa", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            // No order can be opened while the receiving tab (tabPage3) is selected.
            if (tabControl1.SelectedTab == tabPage3)
            {
                MessageBox.Show("Não é possivel abrir pedido na tela de recebimento.", "Abrir Pedido", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            BelvebexConecta.Default.mesa = pdMesa.Text;
            // The shared program code is set to "2501", while ExecutaPrograma is called with
            // "2500".
            BelvebexConecta.Default.programa = "2501";

            string programaexec = "2500";

            DialogResult confirma = DialogResult.No;
            confirma = MessageBox.Show("Deseja abrir pedido da Comanda / Mesa " + pdMesa.Text, "Pedido Comanda / Mesa", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (confirma == DialogResult.Yes)
            {

                if (BelvebexConecta.Default.mesa == string.Empty)
                {
                    MessageBox.Show("Nenhuma Comanda / Mesa foi selecionada.", "Selecionar Comanda / Mesa", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }

                // Stores the table and sets pedido to its open order, or leaves pedido empty when
                // there is none.
                BuscaPedido(pdMesa.Text);
                BelvebexConecta.Default.programa = "2501";

                ExecutaPrograma(programaexec);

            }

        }
        /// <summary>
        /// Stores codigoMesa in BelvebexConecta.Default.mesa and the table's open order (situacao =
        /// 0) in pedido. pedido is cleared first, so it stays empty when no order is open or the
        /// query fails. If several open orders match, the last row read wins.
        /// </summary>
        public void BuscaPedido(String codigoMesa)
        {
             BelvebexConecta.Default.pedido = string.Empty;
             BelvebexConecta.Default.mesa = codigoMesa;

            Classe.Sessao = BelvebexConecta.Default.Sessao;

            // Only the table number is a bind parameter; to_number turns the text into a number
            // inside Oracle, so text that is not a number makes the query fail and lands in the
            // catch.
            String consulta = "Select 'S' sim, pedido from coml_pedido where empresa = " + _empresa + " and situacao = 0 and filial = " + _filial + " and mesa = to_number(:mesa)";

            OracleConnection oracleConnection = Classe.ConexaoBanco();
            OracleCommand oracleCommand = Classe.ConexaoComando(consulta);
            oracleCommand.Connection = oracleConnection;
            oracleCommand.CommandType = System.Data.CommandType.Text;
            oracleCommand.Parameters.AddWithValue("mesa", codigoMesa);

            try
            {
                oracleConnection.Open();
                OracleDataReader DBReader = Classe.DBReader();
                DBReader = oracleCommand.ExecuteReader();

                while (DBReader.Read())
                {
                    string _sim = DBReader.GetString(0);
                    string _pedido = DBReader.GetValue(1).ToString();

                    // The query returns the literal 'S' on every matching row, so each row read
                    // assigns pedido.
                    if (_sim == "S")
                    {
                        BelvebexConecta.Default.pedido = _pedido;
                    }
                }
                // The command and connection are released in both the success and the error path,
                // because no using block covers them.
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
            }
            catch (Exception ex)
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                // The full exception text is shown, and pedido keeps the empty value set at the
                // start.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

        }

        /// <summary>
        /// Creates one tile for table codigoMesa, colours it from the database, wires its click
        /// handlers and adds it to the bar numbered grupo. Only grupo 1 to 5 are placed; any other
        /// value builds the tile but adds it nowhere. Colour rule: DarkCyan with no open order,
        /// Brown with an open order, and Goldenrod when that order also has items waiting for
        /// preparation.
        /// </summary>
        public void PreencheTilebar(String codigoMesa, int grupo) {

            string programaexec = "2500";

            // The shared table and order are cleared on every call, so after criatilebar finishes
            // pedido holds table 60's open order or is empty.
            BelvebexConecta.Default.pedido = string.Empty;
            BelvebexConecta.Default.mesa = string.Empty;

            DevExpress.XtraBars.Navigation.TileBarItem item = new DevExpress.XtraBars.Navigation.TileBarItem();
            item.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Default;
            item.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter;
            item.Text = codigoMesa;
            item.Appearance.BackColor = System.Drawing.Color.DarkCyan;
            item.Appearance.Font = new System.Drawing.Font("Tahoma", 13F);
            item.Appearance.Options.UseFont = true;

            Classe.Sessao = BelvebexConecta.Default.Sessao;

            // codigoMesa is joined straight into the SQL text, so the value passed must be numeric
            // text.
            String consulta = "Select 'S' sim, pedido from coml_pedido where empresa = " + _empresa + " and situacao = 0 and filial = " + _filial + " and mesa = " + codigoMesa;
            OracleConnection oracleConnection = Classe.ConexaoBanco();
            OracleCommand oracleCommand = Classe.ConexaoComando(consulta);
            oracleCommand.Connection = oracleConnection;
            oracleCommand.CommandType = System.Data.CommandType.Text;

            try
            {
                oracleConnection.Open();
                OracleDataReader DBReader = Classe.DBReader();
                DBReader = oracleCommand.ExecuteReader();

                while (DBReader.Read())
                {
                    string _sim = DBReader.GetString(0);
                    string _pedido = DBReader.GetValue(1).ToString();

                    if (_sim == "S")
                    {
                        // Brown marks a table with an open order, and the order number is stored
                        // so the follow-up queries below can filter on it.
                        item.Appearance.BackColor = System.Drawing.Color.Brown;
                        BelvebexConecta.Default.pedido = _pedido;

                        string consulta2 = "select 'S' from coml_pedido  where empresa = " + _empresa + " and filial = " + _filial +
                                            " and pedido = '" + BelvebexConecta.Default.pedido + "' and nvl(mesa_local, 0) = 0 ";
                        Classe.DBRetornaValor(consulta2);

                        // Aguardando preparo
                        string consulta3 = "select 'S' from coml_pedido_itens  where empresa = " + _empresa + " and filial = " + _filial +
                             " and pedido = '" + BelvebexConecta.Default.pedido + "' and nvl(impresso, 'N') = 'N'  " +
                             " and produto in(select produto from v_enge_produto_cadastro where nvl(familia_produto,0) in(1,2) and empresa = " + _empresa + ")";
                        // The query above counts an item as waiting when impresso is null or 'N'
                        // and its product's family is 1 or 2; a null family reads as 0 and is
                        // excluded. A result of 'S' turns the tile Goldenrod instead of Brown.
                        String consulta4 = Classe.DBRetornaValor(consulta3);
                        if (consulta4 == "S")
                        {
                            item.Appearance.BackColor = System.Drawing.Color.Goldenrod;
                        }
                    }
                }
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
            }
            catch (Exception ex)
            {
                // Returning here skips the handler wiring and the group add, so a table whose
                // query fails gets no tile in its bar.
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            // Each handler captures its own codigoMesa. A double click looks the order up again at
            // click time instead of reusing the colouring query's result, then runs program
            // "2500".
            item.ItemDoubleClick += (sender, e) =>
            {
                BuscaPedido(codigoMesa);
                ExecutaPrograma(programaexec);
            };
            // A single click only fills pdMesa, with a space before the number; btChamaMesa_Click
            // then passes that text on as the table.
            item.ItemClick += (sender, e) => { pdMesa.Text = " " + codigoMesa; };
            // ItemSize and WideTileWidth are set to 70 on every add; the value never changes, so
            // repeating it has no further effect.
            if (grupo == 1)
            {
                group1.Items.Add(item);
                this.tileBar1.ItemSize = 70;
                this.tileBar1.WideTileWidth = 70;
            }
            if (grupo == 2)
            {
                group2.Items.Add(item);
                this.tileBar2.ItemSize = 70;
                this.tileBar2.WideTileWidth = 70;
            }
            if (grupo == 3)
            {
                group3.Items.Add(item);
                this.tileBar3.ItemSize = 70;
                this.tileBar3.WideTileWidth = 70;
            }
            if (grupo == 4)
            {
                group4.Items.Add(item);
                this.tileBar4.ItemSize = 70;
                this.tileBar4.WideTileWidth = 70;
            }
            if (grupo == 5)
            {
                group5.Items.Add(item);
                this.tileBar5.ItemSize = 70;
                this.tileBar5.WideTileWidth = 70;
            }

        }

    }

}
