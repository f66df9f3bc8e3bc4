/*
 * Queries Oracle for the CFOP registrations of the current company and branch and shows them in
 * two read-only grids: one with the tax treatment of each code, one with the parameter values set
 * for it. The Load handler reads the session, company and branch from BelvebexConecta.Default,
 * fills the status combo and creates the BancoDados connection in _db, so it has to run before the
 * Consultar button calls AtualizaGrid. AtualizaGrid refills both grids using the same two filters,
 * cbAtivos and txtCfop. Each grid has its own print-preview and Excel export buttons, and both
 * exports share one cell-formatting handler. A static Default property hands out a single reusable
 * instance and clears it when that form closes.
 */
namespace Belvebex
{
    using C1.Win.C1Input;
    using C1.Win.C1InputPanel;
    using C1.Win.C1List;
    using ClasseBelvebex;
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Data.OracleClient;
    using System.Diagnostics;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Telerik.WinControls.UI;
    using Telerik.WinControls.UI.Export;
    using Telerik.WinControls.UI.Export.ExcelML;
    using Telerik.WinControls.UI.Localization;

    public class FormConsultaCFOP : Form
    {
        /// <summary>
        /// Gets its Sessao on load; it looks up the company title and builds the connection string
        /// used for _db.
        /// </summary>
        public global::ClasseBelvebex.ClasseBelvebex Classe = new global::ClasseBelvebex.ClasseBelvebex();
        public int CodigoEmpresa;
        public int CodigoFilial;
        /// <summary>
        /// Company and branch codes copied from BelvebexConecta.Default on load and concatenated
        /// into the where clauses, so they stay 0 until Load has run.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// Created at the end of the Load handler; both fill methods read through it.
        /// </summary>
        private BancoDados _db;
        private IContainer components;
        /// <summary>
        /// Backing field for Default; the first form constructed claims it, and
        /// defaultInstance_FormClosed resets it.
        /// </summary>
        private static FormConsultaCFOP defaultInstance;
        public decimal MeuEstilo = 1M;
        private Panel painelCabecalho;
        private C1Button BtConsultar;
        private InputLabel LblProdutoConsultar;
        private C1Button c1Button1;
        private SaveFileDialog DialogoBox;
        private C1Button c1Button2;
        private C1Combo cbAtivos;
        private Label lblAtivo;
        private C1TextBox txtCfop;
        private Label LblProduto;
        private ImageList listImage;
        private RadGridView radGridCfop;
        private RadGridView radGridParametros;
        private RadGroupBox radGroupBox2;
        private C1Button c1Button3;
        private C1Button c1Button4;
        private RadGroupBox radGroupBox1;
        private string Sessao = "";
        public string tituloConsultar = "";
        private string tituloPrograma = "";

        /// <summary>
        /// The first form constructed, whether through Default or directly, becomes
        /// defaultInstance; later instances leave it unchanged.
        /// </summary>
        public FormConsultaCFOP()
        {
            this.InitializeComponent();
            if (defaultInstance == null)
            {
                defaultInstance = this;
            }
        }

        /// <summary>
        /// DoEvents lets pending paint messages run before the queries block the UI thread. Each
        /// grid is then refilled inside BeginUpdate/EndUpdate, so the grid redraws once instead of
        /// once per added row. The CFOP grid is filled first, then the parameters grid.
        /// </summary>
        private void AtualizaGrid()
        {
            Application.DoEvents();
            radGridCfop.BeginUpdate();
            FillGridCfop(radGridCfop);
            radGridCfop.EndUpdate();
            radGridParametros.BeginUpdate();
            FillGridParametros(radGridParametros);
            radGridParametros.EndUpdate();
        }

        private void BtConsultar_Click(object sender, EventArgs e)
        {
            AtualizaGrid();
        }

        /// <summary>
        /// Exports the CFOP grid to an ExcelML sheet named "CFOP", keeping its visual settings,
        /// with exporter_ExcelCellFormatting styling the cells. After a confirmed save, a success
        /// message is shown and the file is opened with whatever program is associated with .xls.
        /// Any exception from the dialog, the export or the launch shows the permission message
        /// instead.
        /// </summary>
        private void c1Button1_Click(object sender, EventArgs e)
        {
            ExportToExcelML excelML = new ExportToExcelML(this.radGridCfop);
            excelML.ExportVisualSettings = true;
            excelML.SheetName = "CFOP";
            excelML.ExcelCellFormatting += exporter_ExcelCellFormatting;
            try
            {
                this.DialogoBox.FileName = "Rel2261_cfop.xls";
                this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                // Exports only when the user confirms the dialog and the chosen name is not empty;
                // cancelling does nothing.
                if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && (this.DialogoBox.FileName.Length > 0))
                {
                    this.Cursor = Cursors.WaitCursor;
                    excelML.RunExport(this.DialogoBox.FileName);
                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Planilha exportada com sucesso");
                    Process.Start(this.DialogoBox.FileName);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Opens the grid's own print preview of the CFOP rows currently loaded.
        /// </summary>
        private void c1Button2_Click(object sender, EventArgs e)
        {
            this.radGridCfop.PrintPreview();
        }

        private void c1Button3_Click(object sender, EventArgs e)
        {
            this.radGridParametros.PrintPreview();
        }

        /// <summary>
        /// Same flow as the CFOP export, applied to the parameters grid, with sheet "Parametros"
        /// and suggested name "Rel2261_parametro.xls".
        /// </summary>
        private void c1Button4_Click(object sender, EventArgs e)
        {
            ExportToExcelML excelML = new ExportToExcelML(radGridParametros);
            excelML.ExportVisualSettings = true;
            excelML.SheetName = "Parametros";
            excelML.ExcelCellFormatting += exporter_ExcelCellFormatting;
            try
            {
                this.DialogoBox.FileName = "Rel2261_parametro.xls";
                this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && (this.DialogoBox.FileName.Length > 0))
                {
                    this.Cursor = Cursors.WaitCursor;
                    excelML.RunExport(this.DialogoBox.FileName);
                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Planilha exportada com sucesso");
                    Process.Start(this.DialogoBox.FileName);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Clears the grid and builds extra AND conditions from the two filters. It then runs one
        /// query that joins fisc_nat_operacao (a) to fisc_nat_operacao_icms (c), and joins
        /// fisc_nat_operacao_contab (b) with Oracle (+) outer joins, so a CFOP without an
        /// accounting row still appears with an empty account column. Rows are added by position,
        /// so the 17 select items must stay in the same order as the grid's 17 columns.
        /// </summary>
        public void FillGridCfop(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string str = "";
            try
            {
                if (cbAtivos.SelectedValue.ToString() != "T")
                {
                    // Doubling single quotes keeps the value inside one SQL string literal.
                    str = str + " and a.ativo = '" + cbAtivos.SelectedValue.ToString().Replace("'", "''") + "' ";
                }
            }
            catch
            {
            }
            try
            {
                // txtCfop is upper-cased and limited to 10 characters, and it must match a.codigo
                // exactly: typing 5102 appends " and a.codigo = '5102' ".
                if (this.txtCfop.Text.Length > 0)
                {
                    str = str + " and a.codigo = '" + this.txtCfop.Text.Replace("'", "''") + "' ";
                }
            }
            catch
            {
            }
            // The first column joins code and sequence, so code 5102 with sequence 1 shows as
            // "5102/1". Each operacao_* column maps 1, 2 and 3 to text, and any other value
            // becomes null; ISS maps 2 to 'Não Faz Base' instead of 'Isentas'. IRPJ LP and CSLL LP
            // call F_FISC_CFOP_PARAMETRO with parameter codes 18 and 19; only 'S' gives 'Faz
            // Base', and anything else, null included, gives 'Não Faz Base'. "order by 1, 2" sorts
            // the joined text, so "5102/10" comes before "5102/2".
            string cmdText = "select a.codigo||'/'||a.sequencial codigo, a.finalidade, a.tipo_nota,\r\n                            b.conta_contabil||' - '||F_CONT_RETORNA_PLANO_CONTA(b.empresa, b.conta_contabil) conta_contabil,\r\n                            decode(c.operacao_icms, 1, 'Faz Base', 2, 'Isentas', 3, 'Outras') icms,\r\n                            c.situacao_tributaria cst_icms,\r\n                            decode(c.operacao_ipi, 1, 'Faz Base', 2, 'Isentas', 3, 'Outras') ipi,\r\n                            c.cst_ipi,\r\n                            decode(c.operacao_pis, 1, 'Faz Base', 2, 'Isentas', 3, 'Outras') pis,\r\n                            decode(c.operacao_cofins, 1, 'Faz Base', 2, 'Isentas', 3, 'Outras') cofins,\r\n                            decode(c.cst_pis_cofins, \r\n                            1, '01-Tributável (Normal)', 2, '02-Tributável (Diferenciada)',\r\n                            3, '03-Tributável (Por Unidade)', 4, '04-Tributável (Mono/Aliquota zero)',\r\n                            6, '06-Tributável (Aliquota zero)', 7, '07-Isenta', 8, '08-Sem Incidência',\r\n                            9, '09-Com suspensão', 99, '99-Outras operações') cst_pis_cofins,\r\n                            decode(c.cst_sped_pis_cofins, \r\n                            50, '50-Operação com Direito a Crédito - Vinculada Exclusivamente a Receita Tributada no Mercado Interno',\r\n                            51, '51-Operação com Direito a Crédito - Vinculada Exclusivamente a Receita Não Tributada no Mercado Interno',\r\n                            52, '52-Operação com Direito a Crédito - Vinculada Exclusivamente a Receita de Exportação',\r\n                            53, '53-Operação com Direito a Crédito - Vinculada a Receitas Tributadas e Não-Tributadas no Mercado Interno',\r\n                            54, '54-Operação com Direito a Crédito - Vinculada a Receitas Tributadas no Mercado',\r\n                            55, '55-Operação com Direito a Crédito - Vinculada a Receitas Não-Tributadas no Mercado Interno e de Exportação',\r\n                            56, '56-Operação com Direito a Crédito - Vinculada a Receitas Tributadas e Não-Tributadas no Mercado Interno, e de Exportação',\r\n                            60, '60-Crédito Presumido - Operação de Aquisição Vinculada Exclusivamente a Receita Tributada no Mercado Interno',\r\n                            61, '61-Crédito Presumido - Operação de Aquisição Vinculada Exclusivamente a Receita Não-Tributada no Mercado Interno',\r\n                            62, '62-Crédito Presumido - Operação de Aquisição Vinculada Exclusivamente a Receita de Exportação',\r\n                            63, '63-Crédito Presumido - Operação de Aquisição Vinculada a Receitas Tributadas e Não-Tributadas no Mercado Interno',\r\n                            64, '64-Crédito Presumido - Operação de Aquisição Vinculada a Receitas Tributadas no Mercado Interno e de Exportação',\r\n                            65, '65-Crédito Presumido - Operação de Aquisição Vinculada a Receitas Não-Tributadas no Mercado Interno e de Exportação',\r\n                            66, '66-Crédito Presumido - Operação de Aquisição Vinculada a Receitas Tributadas e Não-Tributadas no Mercado Interno, e de Exportação',\r\n                            70, '70-Operação de Aquisição sem Direito a Crédito',\r\n                            71, '71-Operação de Aquisição com Isenção',\r\n                            72, '72-Operação de Aquisição com Suspensão',\r\n                            73, '73-Operação de Aquisição a Alíquota Zero',\r\n                            74, '74-Operação de Aquisição sem Incidência da Contribuição',\r\n                            75, '75-Operação de Aquisição por Substituição Tributária',\r\n                            98, '98-Outras Operações de Entrada',\r\n                            1, '01-Operação Tributável com Alíquota Básica',\r\n                            2, '02-Operação Tributável com Alíquota Diferenciada',\r\n                            3, '03-Operação Tributável com Alíquota por Unidade de Medida de Produto',\r\n                            4, '04-Operação Tributável Monofásica - Revenda a Alíquota Zero',\r\n                            5, '05-Operação Tributável por Substituição Tributária',\r\n                            6, '06-Operação Tributável a Alíquota Zero',\r\n                            7, '07-Operação Isenta da Contribuição',\r\n                            8, '08-Operação sem Incidência da Contribuição',\r\n                            9, '09-Operação com Suspensão da Contribuição',\r\n                            49, '49-Outras Operações de Saída',\r\n                            99, '99-Outras Operações') CST_SPED_PIS_COFINS,\r\n                            decode(c.operacao_csll, 1, 'Faz Base', 2, 'Isentas', 3, 'Outras') csll,\r\n                            decode(c.operacao_irrf, 1, 'Faz Base', 2, 'Isentas', 3, 'Outras') irrf,\r\n                            decode(c.operacao_iss, 1, 'Faz Base', 2, 'Não Faz Base', 3, 'Outras') iss,\r\n                            CASE WHEN F_FISC_CFOP_PARAMETRO(c.empresa, c.filial, c.cfop, c.cfop_seq, 18) = 'S' THEN 'Faz Base' else 'Não Faz Base' end irpj_lp,\r\n                            CASE WHEN F_FISC_CFOP_PARAMETRO(c.empresa, c.filial, c.cfop, c.cfop_seq, 19) = 'S' THEN 'Faz Base' else 'Não Faz Base' end csll_lp\r\n                            from fisc_nat_operacao a, fisc_nat_operacao_contab b, fisc_nat_operacao_icms c\r\n                            where a.codigo   = c.cfop\r\n                            and a.sequencial = c.cfop_seq\r\n                            and C.CFOP       = b.cfop(+)\r\n                            and c.cfop_seq   = b.cfop_seq(+)\r\n                            and c.empresa    = b.empresa(+)" +
                     "  and c.empresa    =  " + this._empresa.ToString() + " and c.filial     =  " + this._filial.ToString() + str + " order by 1, 2 asc";

            OracleDataReader reader = _db.DataReader(cmdText);
            try
            {
                // Copies every column by index; null database values arrive as DBNull and show as
                // empty cells.
                while (reader.Read())
                {
                    object[] values = new object[reader.FieldCount];
                    for (var i = 0; i < reader.FieldCount; i++)
                    {
                        values[i] = reader.GetValue(i);
                    }
                    gridView.Rows.Add(values);
                }
                // The reader is released here only after the last row. An exception while reading
                // jumps to the empty catch and leaves the rows added so far in the grid.
                reader.Dispose();
                reader.Close();
            }
            catch
            {
            }
        }

        /// <summary>
        /// Follows the same pattern as FillGridCfop. It joins the value table (a) to
        /// FISC_NAT_OPERACAO_CONF (b) for the parameter description, and to fisc_nat_operacao (c)
        /// only so it can filter on c.ativo. Only the company is filtered, not the branch, so rows
        /// for every branch appear and are told apart by the Filial column. The six select items
        /// match the grid's six columns in order.
        /// </summary>
        public void FillGridParametros(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string str = "";
            try
            {
                if (cbAtivos.SelectedValue.ToString() != "T")
                {
                    str = str + " and c.ativo = '" + cbAtivos.SelectedValue.ToString().Replace("'", "''") + "' ";
                }
            }
            catch
            {
            }
            try
            {
                if (this.txtCfop.Text.Length > 0)
                {
                    str = str + " and a.cfop = '" + this.txtCfop.Text.Replace("'", "''") + "' ";
                }
            }
            catch
            {
            }
            // Sorts by CFOP, sequence, branch and parameter code, so the parameters of one CFOP
            // stay grouped together.
            string cmdText = "select a.cfop, a.cfop_seq, a.filial, a.codigo, b.descricao, a.valor  \r\n                            from fisc_nat_operacao_conf_valor a, FISC_NAT_OPERACAO_CONF b, fisc_nat_operacao c\r\n                            where a.empresa    =  " + this._empresa.ToString() + str +
                             " and a.codigo = b.codigo  and c.codigo = a.cfop  and c.sequencial = a.cfop_seq  order by a.cfop, a.cfop_seq, a.filial, a.codigo, b.descricao, a.valor";

            OracleDataReader reader = _db.DataReader(cmdText);
            try
            {
                while (reader.Read())
                {
                    object[] values = new object[reader.FieldCount];
                    for (var i = 0; i < reader.FieldCount; i++)
                    {
                        values[i] = reader.GetValue(i);
                    }
                    gridView.Rows.Add(values);
                }
                reader.Dispose();
                reader.Close();
            }
            catch
            {
            }
        }

        /// <summary>
        /// Used by both exports, so the same rules apply to both sheets. Header cells get a
        /// continuous black bottom border of weight 2. The cell at grid row index 2, column index 1
        /// gets a yellow fill and wrapped text.
        /// </summary>
        private void exporter_ExcelCellFormatting(object sender, ExcelCellFormattingEventArgs e)
        {
            if (e.GridRowInfoType == typeof(GridViewTableHeaderRowInfo))
            {
                BorderStyles item = new BorderStyles();
                item.Color = Color.Black;
                item.Weight = 2D;
                item.LineStyle = LineStyle.Continuous;
                item.PositionType = PositionType.Bottom;
                e.ExcelStyleElement.Borders.Add(item);
            }
            else if ((e.GridRowIndex == 2) && (e.GridColumnIndex == 1))
            {
                e.ExcelStyleElement.InteriorStyle.Color = Color.Yellow;
                e.ExcelStyleElement.AlignmentElement.WrapText = true;
            }
        }

        /// <summary>
        /// Steps run in dependency order: session and codes are read first, because the title query
        /// and the combo use them, and _db is created last. For company 1 and branch 2, the title
        /// becomes "&lt;program description&gt; - &lt;fantasia&gt;(1/2)".
        /// </summary>
        private void FormConsultaEstoque_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            {
                var withBlock = Classe;
                // Returns the company's fantasia followed by "(empresa/filial)", and appends it to
                // the window title.
                string FantasiaEmpresa = withBlock.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + this._empresa + " and filial = " + this._filial);
                tituloPrograma = Belvebex.Default.DescricaoPrograma;
                this.Text = tituloPrograma + " - " + FantasiaEmpresa;

                {
                    var withBlock1 = Belvebex.Default;
                    string strSql = "select 'S' codigo, 'Sim' descricao from dual ";
                    strSql = strSql + " union all select 'N' codigo, 'Não' descricao from dual ";
                    strSql = strSql + " union all select 'T' codigo, 'Todos' descricao  from dual ";
                    strSql = strSql + " order by 2 ";
                    withBlock1.PreencherC1Combo(cbAtivos, "codigo", "descricao", strSql);

                    // Preselecting 'S' makes the first query show only active CFOPs.
                    cbAtivos.SelectedValue = "S"; // ativo
                }
            }

            // traduz os textos da grid
            RadGridLocalizationProvider.CurrentProvider = new WindowsFormsApplication1.UI.Translate.RadGridTranslate();
            // CurrentProvider is a static property, so both translations apply to every grid and
            // print dialog in the process, not only this form.
            PrintDialogsLocalizationProvider.CurrentProvider = new UI.Translate.PrintPreviewTranslate();

            _db = new BancoDados(Classe.ConexaoString());
        }

        /// <summary>
        /// Builds a header panel with the CFOP text box, the status combo, Consultar, and one
        /// button group per grid, each holding an export button and a print button. It then builds
        /// the CFOP grid with 17 text columns and the parameters grid with 6. Both grids are
        /// read-only, with filtering on and new-row entry off. Their column order is what the fill
        /// methods' select lists must match. The Load event is wired to FormConsultaEstoque_Load
        /// here.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaCFOP));
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn1 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn2 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn3 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn4 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn5 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn6 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn7 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn8 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn9 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn10 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn11 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn12 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn13 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn14 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn15 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn16 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn17 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn18 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn19 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn20 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn21 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn22 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn23 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.radGroupBox2 = new Telerik.WinControls.UI.RadGroupBox();
            this.c1Button3 = new C1.Win.C1Input.C1Button();
            this.listImage = new System.Windows.Forms.ImageList(this.components);
            this.c1Button4 = new C1.Win.C1Input.C1Button();
            this.txtCfop = new C1.Win.C1Input.C1TextBox();
            this.LblProduto = new System.Windows.Forms.Label();
            this.cbAtivos = new C1.Win.C1List.C1Combo();
            this.lblAtivo = new System.Windows.Forms.Label();
            this.BtConsultar = new C1.Win.C1Input.C1Button();
            this.radGroupBox1 = new Telerik.WinControls.UI.RadGroupBox();
            this.c1Button2 = new C1.Win.C1Input.C1Button();
            this.c1Button1 = new C1.Win.C1Input.C1Button();
            this.LblProdutoConsultar = new C1.Win.C1InputPanel.InputLabel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.radGridCfop = new Telerik.WinControls.UI.RadGridView();
            this.radGridParametros = new Telerik.WinControls.UI.RadGridView();
            this.painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox2)).BeginInit();
            this.radGroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtCfop)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAtivos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox1)).BeginInit();
            this.radGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridParametros)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridParametros.MasterTemplate)).BeginInit();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.BackColor = System.Drawing.Color.White;
            this.painelCabecalho.Controls.Add(this.radGroupBox2);
            this.painelCabecalho.Controls.Add(this.txtCfop);
            this.painelCabecalho.Controls.Add(this.LblProduto);
            this.painelCabecalho.Controls.Add(this.cbAtivos);
            this.painelCabecalho.Controls.Add(this.lblAtivo);
            this.painelCabecalho.Controls.Add(this.BtConsultar);
            this.painelCabecalho.Controls.Add(this.radGroupBox1);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(953, 78);
            this.painelCabecalho.TabIndex = 0;
            // 
            // radGroupBox2
            // 
            this.radGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this.radGroupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radGroupBox2.Controls.Add(this.c1Button3);
            this.radGroupBox2.Controls.Add(this.c1Button4);
            this.radGroupBox2.HeaderText = "Parâmetros";
            this.radGroupBox2.Location = new System.Drawing.Point(817, 8);
            this.radGroupBox2.Name = "radGroupBox2";
            this.radGroupBox2.Size = new System.Drawing.Size(99, 67);
            this.radGroupBox2.TabIndex = 193;
            this.radGroupBox2.Text = "Parâmetros";
            // 
            // c1Button3
            // 
            this.c1Button3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button3.ImageIndex = 0;
            this.c1Button3.ImageList = this.listImage;
            this.c1Button3.Location = new System.Drawing.Point(55, 24);
            this.c1Button3.Name = "c1Button3";
            this.c1Button3.Size = new System.Drawing.Size(39, 38);
            this.c1Button3.TabIndex = 173;
            this.c1Button3.UseVisualStyleBackColor = true;
            this.c1Button3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.c1Button3.Click += new System.EventHandler(this.c1Button3_Click);
            // 
            // listImage
            // 
            this.listImage.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("listImage.ImageStream")));
            this.listImage.TransparentColor = System.Drawing.Color.Transparent;
            this.listImage.Images.SetKeyName(0, "btnPrint.jpg");
            this.listImage.Images.SetKeyName(1, "647708-excel-128.png");
            // 
            // c1Button4
            // 
            this.c1Button4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button4.ImageIndex = 1;
            this.c1Button4.ImageList = this.listImage;
            this.c1Button4.Location = new System.Drawing.Point(11, 24);
            this.c1Button4.Name = "c1Button4";
            this.c1Button4.Size = new System.Drawing.Size(39, 38);
            this.c1Button4.TabIndex = 171;
            this.c1Button4.UseVisualStyleBackColor = true;
            this.c1Button4.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.c1Button4.Click += new System.EventHandler(this.c1Button4_Click);
            // 
            // txtCfop
            // 
            this.txtCfop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCfop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtCfop.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.txtCfop.Location = new System.Drawing.Point(102, 12);
            this.txtCfop.MaxLength = 10;
            this.txtCfop.Name = "txtCfop";
            this.txtCfop.Size = new System.Drawing.Size(84, 18);
            this.txtCfop.TabIndex = 190;
            this.txtCfop.Tag = null;
            this.txtCfop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtCfop.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.txtCfop.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            // 
            // LblProduto
            // 
            this.LblProduto.AutoSize = true;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblProduto.Location = new System.Drawing.Point(52, 14);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(35, 13);
            this.LblProduto.TabIndex = 191;
            this.LblProduto.Text = "CFOP";
            // 
            // cbAtivos
            // 
            this.cbAtivos.AddItemSeparator = ';';
            this.cbAtivos.AutoCompletion = true;
            this.cbAtivos.AutoDropDown = true;
            this.cbAtivos.AutoSelect = true;
            this.cbAtivos.AutoSize = false;
            this.cbAtivos.Caption = "";
            this.cbAtivos.CaptionHeight = 14;
            this.cbAtivos.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbAtivos.ColumnCaptionHeight = 14;
            this.cbAtivos.ColumnFooterHeight = 14;
            this.cbAtivos.ContentHeight = 12;
            this.cbAtivos.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbAtivos.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbAtivos.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.cbAtivos.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbAtivos.EditorHeight = 12;
            this.cbAtivos.Images.Add(((System.Drawing.Image)(resources.GetObject("cbAtivos.Images"))));
            this.cbAtivos.ItemHeight = 15;
            this.cbAtivos.Location = new System.Drawing.Point(102, 37);
            this.cbAtivos.MatchEntryTimeout = ((long)(2000));
            this.cbAtivos.MaxDropDownItems = ((short)(5));
            this.cbAtivos.MaxLength = 32767;
            this.cbAtivos.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbAtivos.Name = "cbAtivos";
            this.cbAtivos.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbAtivos.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbAtivos.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbAtivos.Size = new System.Drawing.Size(85, 18);
            this.cbAtivos.TabIndex = 188;
            this.cbAtivos.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
            this.cbAtivos.PropBag = resources.GetString("cbAtivos.PropBag");
            // 
            // lblAtivo
            // 
            this.lblAtivo.AutoSize = true;
            this.lblAtivo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.lblAtivo.Location = new System.Drawing.Point(12, 37);
            this.lblAtivo.Name = "lblAtivo";
            this.lblAtivo.Size = new System.Drawing.Size(84, 13);
            this.lblAtivo.TabIndex = 189;
            this.lblAtivo.Text = "Ativos / Inativos";
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsultar.Location = new System.Drawing.Point(608, 32);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(98, 38);
            this.BtConsultar.TabIndex = 3;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.UseVisualStyleBackColor = true;
            this.BtConsultar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);

            this.radGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this.radGroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radGroupBox1.Controls.Add(this.c1Button2);
            this.radGroupBox1.Controls.Add(this.c1Button1);
            this.radGroupBox1.HeaderText = "CFOP";
            this.radGroupBox1.Location = new System.Drawing.Point(712, 8);
            this.radGroupBox1.Name = "radGroupBox1";
            this.radGroupBox1.Size = new System.Drawing.Size(99, 67);
            this.radGroupBox1.TabIndex = 192;
            this.radGroupBox1.Text = "CFOP";
            // 
            // c1Button2
            // 
            this.c1Button2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button2.ImageIndex = 0;
            this.c1Button2.ImageList = this.listImage;
            this.c1Button2.Location = new System.Drawing.Point(55, 24);
            this.c1Button2.Name = "c1Button2";
            this.c1Button2.Size = new System.Drawing.Size(39, 38);
            this.c1Button2.TabIndex = 173;
            this.c1Button2.UseVisualStyleBackColor = true;
            this.c1Button2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.c1Button2.Click += new System.EventHandler(this.c1Button2_Click);
            // 
            // c1Button1
            // 
            this.c1Button1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button1.ImageIndex = 1;
            this.c1Button1.ImageList = this.listImage;
            this.c1Button1.Location = new System.Drawing.Point(11, 24);
            this.c1Button1.Name = "c1Button1";
            this.c1Button1.Size = new System.Drawing.Size(39, 38);
            this.c1Button1.TabIndex = 171;
            this.c1Button1.UseVisualStyleBackColor = true;
            this.c1Button1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
            // 
            // LblProdutoConsultar
            // 
            this.LblProdutoConsultar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))));
            this.LblProdutoConsultar.Name = "LblProdutoConsultar";
            this.LblProdutoConsultar.Text = "Código do produto a consultar:";
            this.LblProdutoConsultar.Width = 181;
            // 
            // radGridCfop
            // 
            this.radGridCfop.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.radGridCfop.BackColor = System.Drawing.SystemColors.Control;
            this.radGridCfop.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridCfop.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridCfop.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridCfop.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridCfop.Location = new System.Drawing.Point(0, 83);
            this.radGridCfop.Margin = new System.Windows.Forms.Padding(2);
            // 
            // 
            // 
            this.radGridCfop.MasterTemplate.AllowAddNewRow = false;
            gridViewTextBoxColumn1.EnableExpressionEditor = false;
            gridViewTextBoxColumn1.HeaderText = "CFOP";
            gridViewTextBoxColumn1.Name = "column1";
            gridViewTextBoxColumn1.Width = 91;
            gridViewTextBoxColumn2.EnableExpressionEditor = false;
            gridViewTextBoxColumn2.HeaderText = "Finalidade";
            gridViewTextBoxColumn2.Name = "column2";
            gridViewTextBoxColumn2.Width = 232;
            gridViewTextBoxColumn3.EnableExpressionEditor = false;
            gridViewTextBoxColumn3.HeaderText = "Tipo de Nota";
            gridViewTextBoxColumn3.Name = "column3";
            gridViewTextBoxColumn3.Width = 95;
            gridViewTextBoxColumn4.EnableExpressionEditor = false;
            gridViewTextBoxColumn4.HeaderText = "Contas Contábeis";
            gridViewTextBoxColumn4.Name = "column4";
            gridViewTextBoxColumn4.Width = 118;
            gridViewTextBoxColumn5.EnableExpressionEditor = false;
            gridViewTextBoxColumn5.HeaderText = "ICMS";
            gridViewTextBoxColumn5.Name = "column5";
            gridViewTextBoxColumn5.Width = 88;
            gridViewTextBoxColumn6.EnableExpressionEditor = false;
            gridViewTextBoxColumn6.HeaderText = "CST ICMS";
            gridViewTextBoxColumn6.Name = "column6";
            gridViewTextBoxColumn6.Width = 88;
            gridViewTextBoxColumn7.EnableExpressionEditor = false;
            gridViewTextBoxColumn7.HeaderText = "IPI";
            gridViewTextBoxColumn7.Name = "column7";
            gridViewTextBoxColumn7.Width = 88;
            gridViewTextBoxColumn8.EnableExpressionEditor = false;
            gridViewTextBoxColumn8.HeaderText = "CST IPI";
            gridViewTextBoxColumn8.Name = "column8";
            gridViewTextBoxColumn8.Width = 88;
            gridViewTextBoxColumn9.EnableExpressionEditor = false;
            gridViewTextBoxColumn9.HeaderText = "PIS";
            gridViewTextBoxColumn9.Name = "column9";
            gridViewTextBoxColumn9.Width = 88;
            gridViewTextBoxColumn10.EnableExpressionEditor = false;
            gridViewTextBoxColumn10.HeaderText = "COFINS";
            gridViewTextBoxColumn10.Name = "column10";
            gridViewTextBoxColumn10.Width = 88;
            gridViewTextBoxColumn11.EnableExpressionEditor = false;
            gridViewTextBoxColumn11.HeaderText = "CST PIS/COFINS";
            gridViewTextBoxColumn11.Name = "column11";
            gridViewTextBoxColumn11.Width = 110;
            gridViewTextBoxColumn12.EnableExpressionEditor = false;
            gridViewTextBoxColumn12.HeaderText = "CST SPED PIS/COFINS";
            gridViewTextBoxColumn12.Name = "column12";
            gridViewTextBoxColumn12.Width = 146;
            gridViewTextBoxColumn13.EnableExpressionEditor = false;
            gridViewTextBoxColumn13.HeaderText = "CSLL";
            gridViewTextBoxColumn13.Name = "column13";
            gridViewTextBoxColumn13.Width = 88;
            gridViewTextBoxColumn14.EnableExpressionEditor = false;
            gridViewTextBoxColumn14.HeaderText = "IRRF";
            gridViewTextBoxColumn14.Name = "column14";
            gridViewTextBoxColumn14.Width = 88;
            gridViewTextBoxColumn15.EnableExpressionEditor = false;
            gridViewTextBoxColumn15.HeaderText = "ISS";
            gridViewTextBoxColumn15.Name = "column15";
            gridViewTextBoxColumn15.Width = 88;
            gridViewTextBoxColumn16.EnableExpressionEditor = false;
            gridViewTextBoxColumn16.HeaderText = "IRPJ LP";
            gridViewTextBoxColumn16.Name = "column16";
            gridViewTextBoxColumn16.Width = 88;
            gridViewTextBoxColumn17.EnableExpressionEditor = false;
            gridViewTextBoxColumn17.HeaderText = "CSLL LP";
            gridViewTextBoxColumn17.Name = "column17";
            gridViewTextBoxColumn17.Width = 88;
            this.radGridCfop.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn1,
            gridViewTextBoxColumn2,
            gridViewTextBoxColumn3,
            gridViewTextBoxColumn4,
            gridViewTextBoxColumn5,
            gridViewTextBoxColumn6,
            gridViewTextBoxColumn7,
            gridViewTextBoxColumn8,
            gridViewTextBoxColumn9,
            gridViewTextBoxColumn10,
            gridViewTextBoxColumn11,
            gridViewTextBoxColumn12,
            gridViewTextBoxColumn13,
            gridViewTextBoxColumn14,
            gridViewTextBoxColumn15,
            gridViewTextBoxColumn16,
            gridViewTextBoxColumn17});
            this.radGridCfop.MasterTemplate.EnableFiltering = true;
            this.radGridCfop.Name = "radGridCfop";
            this.radGridCfop.ReadOnly = true;
            this.radGridCfop.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridCfop.Size = new System.Drawing.Size(953, 351);
            this.radGridCfop.TabIndex = 1;
            this.radGridCfop.Text = "radGridView1";
            // 
            // radGridParametros
            // 
            this.radGridParametros.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.radGridParametros.BackColor = System.Drawing.SystemColors.Control;
            this.radGridParametros.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridParametros.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridParametros.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridParametros.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridParametros.Location = new System.Drawing.Point(0, 438);
            this.radGridParametros.Margin = new System.Windows.Forms.Padding(2);
            // 
            // 
            // 
            this.radGridParametros.MasterTemplate.AllowAddNewRow = false;
            this.radGridParametros.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn18.EnableExpressionEditor = false;
            gridViewTextBoxColumn18.HeaderText = "CFOP";
            gridViewTextBoxColumn18.Name = "cfop";
            gridViewTextBoxColumn18.Width = 96;
            gridViewTextBoxColumn19.EnableExpressionEditor = false;
            gridViewTextBoxColumn19.HeaderText = "Sequencia";
            gridViewTextBoxColumn19.Name = "sequencia";
            gridViewTextBoxColumn19.Width = 64;
            gridViewTextBoxColumn20.EnableExpressionEditor = false;
            gridViewTextBoxColumn20.HeaderText = "Filial";
            gridViewTextBoxColumn20.Name = "filial";
            gridViewTextBoxColumn21.EnableExpressionEditor = false;
            gridViewTextBoxColumn21.HeaderText = "codigo";
            gridViewTextBoxColumn21.Name = "codigo";
            gridViewTextBoxColumn22.EnableExpressionEditor = false;
            gridViewTextBoxColumn22.HeaderText = "Descrição Parâmetro";
            gridViewTextBoxColumn22.Name = "descricao";
            gridViewTextBoxColumn22.Width = 465;
            gridViewTextBoxColumn23.EnableExpressionEditor = false;
            gridViewTextBoxColumn23.HeaderText = "Valor";
            gridViewTextBoxColumn23.Name = "valor";
            gridViewTextBoxColumn23.Width = 94;
            this.radGridParametros.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn18,
            gridViewTextBoxColumn19,
            gridViewTextBoxColumn20,
            gridViewTextBoxColumn21,
            gridViewTextBoxColumn22,
            gridViewTextBoxColumn23});
            this.radGridParametros.MasterTemplate.EnableFiltering = true;
            this.radGridParametros.Name = "radGridParametros";
            this.radGridParametros.ReadOnly = true;
            this.radGridParametros.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridParametros.Size = new System.Drawing.Size(953, 199);
            this.radGridParametros.TabIndex = 2;
            this.radGridParametros.Text = "radGridView1";
            // 
            // FormConsultaCFOP
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(953, 639);
            this.Controls.Add(this.radGridParametros);
            this.Controls.Add(this.radGridCfop);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormConsultaCFOP";
            this.Text = "Consulta de cadastros de CFOP";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormConsultaEstoque_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox2)).EndInit();
            this.radGroupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtCfop)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAtivos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox1)).EndInit();
            this.radGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridParametros.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridParametros)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Creates the form lazily on first access and then returns the same instance. The
        /// FormClosed handler is attached only to instances created here, so only those reset
        /// defaultInstance on close.
        /// </summary>
        public static FormConsultaCFOP Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormConsultaCFOP();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }
                return defaultInstance;
            }
        }

        /// <summary>
        /// Clearing the field makes the next Default access build a new form.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }
    }
}
