/*
 * Loads the current company's fiscal entry and exit records (only rows with situacao 0) into two
 * read-only grids for a date range, optionally narrowed to one branch and one CFOP. The detail
 * grid shows one row per record or per product line, depending on the type combo; the summary grid
 * shows totals per operation type and CFOP, plus one total row per operation type. The Load
 * handler must run first: it reads company, branch and session from BelvebexConecta.Default, fills
 * the combos and creates the _db connection that both fill methods read through. Consultar refills
 * both grids, and each grid has its own Excel export and print preview buttons.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using C1.Win.C1Input;
using Console = System.Console;
using Point = System.Drawing.Point;
using Process = System.Diagnostics.Process;
using Telerik.WinControls.UI;
using System.Drawing.Imaging;
using Telerik.WinControls.UI.Export.ExcelML;
using Telerik.WinControls.UI.Export;
using Telerik.WinControls.Localization;
using Telerik.WinControls.UI.Localization;

using WindowsFormsApplication1.UI.Translate;

namespace Belvebex
{
    public class FormRelatNFfiscal : Form
	{
		public int CodigoEmpresa = 0;
		public int CodigoFilial = 0;
		/// <summary>
		/// Set from BelvebexConecta.Default in Load; _empresa is concatenated into every query,
		/// while _filial is used only for the window title.
		/// </summary>
		private int _empresa = 0;
		private int _filial = 0;
        /// <summary>
        /// Load sets its Sessao before the title query, and its connection string is used to build
        /// _db.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Created at the end of Load; FillGridCfop and FillGridParametros both open their readers
        /// through it.
        /// </summary>
        ClasseBelvebex.BancoDados _db;

        /// <summary>
        /// Shared instance returned by Default; the first form constructed while it is null takes
        /// the slot.
        /// </summary>
        private static FormRelatNFfiscal defaultInstance;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelCabecalho;
        private C1.Win.C1Input.C1Button BtConsultar;
        private C1.Win.C1InputPanel.InputLabel LblProdutoConsultar;
        private C1.Win.C1Input.C1Button c1Button1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private C1.Win.C1Input.C1Button c1Button2;
        private C1.Win.C1Input.C1TextBox txtCfop;
        private System.Windows.Forms.Label LblProduto;
        private System.Windows.Forms.ImageList listImage;
        private Telerik.WinControls.UI.RadGridView radGridCfop;
        private Telerik.WinControls.UI.RadGroupBox radGroupBox1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.DateTimePicker data_final;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox cbFilial;
        private Telerik.WinControls.UI.RadGridView radGridParametros;
        private Telerik.WinControls.UI.RadGroupBox radGroupBox2;
        private C1.Win.C1Input.C1Button c1Button3;
        private C1.Win.C1Input.C1Button c1Button4;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cbTipo;

        /// <summary>
        /// The designer setup runs before registration. If no shared instance exists, this form
        /// becomes it and subscribes the handler that clears the slot on close.
        /// </summary>
        public FormRelatNFfiscal()
        {
            InitializeComponent();
            if (defaultInstance == null)
            {
                defaultInstance = this;
                FormClosed += defaultInstance_FormClosed;
            }
        }

        /// <summary>
        /// Lazily creates a shared instance. The shared instance gets the FormClosed handler
        /// that resets the reference.
        /// </summary>
        public static FormRelatNFfiscal Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormRelatNFfiscal();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }
		

		/// <summary>
		/// Clearing the field makes the next Default access build a new form instead of returning
		/// one that has already been closed.
		/// </summary>
		private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
		{
			defaultInstance = null;
		}

        string Sessao = "";
        /// <summary>
        /// Runs once when the form loads, before the user can press Consultar, so the filters and
        /// _db exist when the fill methods read them.
        /// </summary>
        private void FormRelatNFfiscal_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Builds a "fantasia(empresa/filial)" suffix for the title; with company 1 and branch
            // 3 it yields "Name(1/3)", and the title becomes the program description, " - ", and
            // that text.
            string dados = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            Text = tituloPrograma + " - " + dados;


            // Lists only the branches of the current company that are linked to the logged-in
            // user, plus an extra row with value -1 for all branches, all sorted by display name.
            // The value column is the branch number, which FillGridCfop and FillGridParametros put
            // into their filters.
            string sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);
            // Given as a decimal, so it matches only if the list values are boxed decimals.
            // Selecting -1 starts the report on all branches.
            cbFilial.SelectedValue = -1M;

            // Two fixed options: 1 selects the per-record query and 2 the per-product query in
            // FillGridCfop. Sorting by name puts Lançamentos first.
            sql = "select 1 codigo, 'Lançamentos' nome from dual union all select 2 codigo, 'Produtos' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbTipo, "codigo", "nome", sql);
            cbTipo.SelectedValue = 1M;

            // Both providers are static, so these translations apply to every Telerik grid and
            // print dialog in the process, not only this form.
            LocalizationProvider<RadGridLocalizationProvider>.CurrentProvider = new RadGridTranslate();
            LocalizationProvider<PrintDialogsLocalizationProvider>.CurrentProvider = new global::Belvebex.UI.Translate.PrintPreviewTranslate();
            this._db = new ClasseBelvebex.BancoDados(this.Classe.ConexaoString());
        }

        public decimal MeuEstilo = 1M;
        /// <summary>
        /// Attached to each exporter before RunExport. Header rows get a 2-point continuous black
        /// bottom border and return early; other cells are styled only at grid row index 2, column
        /// index 1 (yellow fill, wrapped text).
        /// </summary>
        private void exporter_ExcelCellFormatting(object sender, ExcelCellFormattingEventArgs e)
        {

            if (e.GridRowInfoType == typeof(GridViewTableHeaderRowInfo))
            {
                BorderStyles item = new BorderStyles();
                item.Color = Color.Black;
                item.Weight = 2.0;
                item.LineStyle = Telerik.WinControls.UI.Export.ExcelML.LineStyle.Continuous;
                item.PositionType = PositionType.Bottom;
                e.ExcelStyleElement.Borders.Add(item);
                return;
            }
            if ((e.GridRowIndex == 2) && (e.GridColumnIndex == 1))
            {
                e.ExcelStyleElement.InteriorStyle.Color = Color.Yellow;
                e.ExcelStyleElement.AlignmentElement.WrapText = true;
            }
        }

        public string tituloConsultar = "";
        string tituloPrograma = "";

        /// <summary>
        /// DoEvents lets pending window messages run before the queries block the UI thread. Each
        /// grid is refilled between BeginUpdate and EndUpdate so it is not redrawn for every added
        /// row. Both grids read the same filter controls at call time, so they reflect one filter
        /// state.
        /// </summary>
        void AtualizaGrid()
        {
            Application.DoEvents();
            radGridCfop.BeginUpdate();
            FillGridCfop(radGridCfop);
            radGridCfop.EndUpdate();
            

            radGridParametros.BeginUpdate();
            FillGridParametros(radGridParametros);
            radGridParametros.EndUpdate();
        }

        /// <summary>
        /// Clears the grid first, so a query that returns nothing leaves it empty. Values are
        /// copied by position into the designer columns, so the SELECT column order must match the
        /// grid's column order.
        /// </summary>
        public void FillGridCfop(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string sqlFiltro = "";

            // Filters on the movement date with an inclusive BETWEEN. The pickers' short-format
            // Text is sent as a string literal, so its conversion to a date depends on the
            // database session's date format.
            sqlFiltro += " and trunc(a.data_movto) between '" + data_inicial.Text + "' and '"  + data_final.Text + "' ";
            
            // -1 is the all-branches row from Load; any other value adds an exact branch match.
            if (Convert.ToInt32(this.cbFilial.SelectedValue) != -1)
            {
                sqlFiltro = sqlFiltro + " and a.filial = " + this.cbFilial.SelectedValue + "";
            }
            
            try
            {
                // Exact CFOP match, with single quotes doubled; empty text adds no filter. The box
                // uppercases input and accepts at most 10 characters.
                if (this.txtCfop.Text.Length > 0) { sqlFiltro += " and a.nat_operacao = '" + this.txtCfop.Text.Replace("'", "''") + "' "; }
            }
            catch { }

            string sql = "";

            if (Convert.ToInt32(this.cbTipo.SelectedValue) == 1)
            {
                // Returns 39 columns, so the last three grid columns (product, cost account, NCM)
                // get no values. For own-issued notes, Tipo_consumidor comes from the matching
                // coml_nota by document and series; otherwise it is '2'. It then maps 0, 1, 2 to
                // Revenda, Consumidor Final, Entrada Terceiros. Amounts arrive as formatted text,
                // and ISS devido falls back to the withheld ISS when it is zero. The service CFOP
                // is shown as code and a sequence padded to two digits, e.g. 5933 and 1 give
                // "5933.01".
                sql = "SELECT a.filial, a.lancto, decode(a.tipo_operacao,'E','ENTRADA', 'S','SAIDA') tipo_operacao, a.documento||'-'||a.serie documento,\r\n                            to_char(a.data_docto, 'dd/mm/yyyy'), to_char(a.data_movto, 'dd/mm/yyyy'), a.especie,                            \r\n                            decode(\r\n                                decode(a.emissao_propria, 'S',                             \r\n                                (select b.tipo_consumidor from coml_nota b                            \r\n                                where b.empresa = a.empresa                            \r\n                                and b.filial = a.filial                            \r\n                                and b.nota_fiscal = a.documento                            \r\n                                and b.serie = a.serie), '2'),                            \r\n                                0, 'Revenda', 1, 'Consumidor Final', 2, 'Entrada Terceiros') Tipo_consumidor, \r\n                            a.emissao_propria, a.situacao, a.destinatario, a.emitente,                            \r\n                            to_char(a.valor_contabil, 'fm999G999G990D00') valor_contabil , a.nat_operacao , a.nat_operacao_seq, F_FISC_CFOP_descricao(a.nat_operacao, a.nat_operacao_seq) desc_cfop,                             \r\n                            to_char(a.base_icms, 'fm999G999G990D00'), to_char(a.aliquota_icms, 'fm999G999G990D00'), to_char(a.valor_icms, 'fm999G999G990D00'), to_char(a.base_ipi, 'fm999G999G990D00'),                            \r\n                            to_char(a.aliquota_ipi, 'fm999G999G990D00'), to_char(a.valor_ipi, 'fm999G999G990D00'),  to_char(a.base_icms_subst, 'fm999G999G990D00'), to_char(a.valor_icms_subst, 'fm999G999G990D00'),\r\n                            to_char(a.retencao_pis, 'fm999G999G990D00'), to_char(a.retencao_cofins, 'fm999G999G990D00'), f_fisc_cst_sped_pis_cofins(a.empresa, a.filial, a.nat_operacao , a.nat_operacao_seq) cst_pis_cofins,\r\n                            to_char(a.retencao_csll, 'fm999G999G990D00'), to_char(a.retencao_irrf, 'fm999G999G990D00'),                            \r\n                            to_char(a.retencao_iss, 'fm999G999G990D00'), to_char(a.retencao_inss, 'fm999G999G990D00'),                             \r\n                            decode(a.iss_devido, 0, to_char(a.retencao_iss, 'fm999G999G990D00'), to_char(a.iss_devido, 'fm999G999G990D00')) iss_devido,                            \r\n                            a.observacao, a.cfop_servico||'.'||lpad(a.cfop_servicoseq,2,'0') cfop_servico_exibido, a.lote_contabil,\r\n                            F_SIST_NOME_CORRENTISTA(a.empresa, a.destinatario), f_sist_retorna_cnpj(a.destinatario),\r\n                            F_SIST_NOME_CORRENTISTA(a.empresa, a.emitente), f_sist_retorna_cnpj(a.emitente)\r\n                            from fisc_entrada_saida a\r\n                            where situacao = 0  and a.empresa    =  " + _empresa + sqlFiltro + " order by a.tipo_operacao, a.data_movto, a.documento ";
            }
            else
            {
                // Joins each record to its product lines on empresa, filial and lancto, so a
                // record yields one row per product line. Branch, launch, accounting value, ICMS
                // base and value, and IPI base and value come from the product line; rates,
                // withholdings and other amounts come from the record and repeat on each of its
                // lines. It adds product, cost account and NCM to reach 42 columns.
                sql = "SELECT b.filial, b.lancto, decode(a.tipo_operacao,'E','ENTRADA', 'S','SAIDA') tipo_operacao, a.documento||'-'||a.serie documento,\r\n                            to_char(a.data_docto, 'dd/mm/yyyy'), to_char(a.data_movto, 'dd/mm/yyyy'), a.especie,                            \r\n                            decode(\r\n                                decode(a.emissao_propria, 'S',                             \r\n                                (select b.tipo_consumidor from coml_nota b                            \r\n                                where b.empresa = a.empresa                            \r\n                                and b.filial = a.filial                            \r\n                                and b.nota_fiscal = a.documento                            \r\n                                and b.serie = a.serie), '2'),                            \r\n                                0, 'Revenda', 1, 'Consumidor Final', 2, 'Entrada Terceiros') Tipo_consumidor, \r\n                            a.emissao_propria, a.situacao, a.destinatario, a.emitente,                            \r\n                            to_char(b.valor_contabil, 'fm999G999G990D00') valor_contabil , a.nat_operacao , a.nat_operacao_seq, F_FISC_CFOP_descricao(a.nat_operacao, a.nat_operacao_seq) desc_cfop,                             \r\n                            to_char(b.base_icms, 'fm999G999G990D00'), to_char(a.aliquota_icms, 'fm999G999G990D00'), to_char(b.valor_icms, 'fm999G999G990D00'), to_char(b.base_ipi, 'fm999G999G990D00'),                            \r\n                            to_char(a.aliquota_ipi, 'fm999G999G990D00'), to_char(b.valor_ipi, 'fm999G999G990D00'),  to_char(a.base_icms_subst, 'fm999G999G990D00'), to_char(a.valor_icms_subst, 'fm999G999G990D00'),\r\n                            to_char(a.retencao_pis, 'fm999G999G990D00'), to_char(a.retencao_cofins, 'fm999G999G990D00'), f_fisc_cst_sped_pis_cofins(a.empresa, a.filial, a.nat_operacao , a.nat_operacao_seq) cst_pis_cofins,\r\n                            to_char(a.retencao_csll, 'fm999G999G990D00'), to_char(a.retencao_irrf, 'fm999G999G990D00'),                            \r\n                            to_char(a.retencao_iss, 'fm999G999G990D00'), to_char(a.retencao_inss, 'fm999G999G990D00'),                             \r\n                            decode(a.iss_devido, 0, to_char(a.retencao_iss, 'fm999G999G990D00'), to_char(a.iss_devido, 'fm999G999G990D00')) iss_devido,                            \r\n                            a.observacao, a.cfop_servico||'.'||lpad(a.cfop_servicoseq,2,'0') cfop_servico_exibido, a.lote_contabil,\r\n                            F_SIST_NOME_CORRENTISTA(a.empresa, a.destinatario), f_sist_retorna_cnpj(a.destinatario),\r\n                            F_SIST_NOME_CORRENTISTA(a.empresa, a.emitente), f_sist_retorna_cnpj(a.emitente),\r\n                            b.produto||'-'||F_SIST_RETORNA_NOME_PRODUTO(b.empresa, b.produto), b.conta_custo||'-'||f_cust_retorna_plano_contas(b.empresa, b.conta_custo),\r\n                            F_FISC_NCM(F_ENGE_CLASSIF_FISCAL(a.empresa, b.produto)) ncm\r\n                            from fisc_entrada_saida a, fisc_entrada_saida_produto b\r\n                            where a.situacao = 0   and a.empresa    =  " + _empresa + " and a.empresa = b.empresa  and a.filial = b.filial  and a.lancto = b.lancto " + sqlFiltro + " order by a.tipo_operacao, a.data_movto, a.documento ";

            }
            // The reader is opened before the try, so an error from DataReader reaches the click
            // handler. The empty catch below covers only errors while reading, and rows added so
            // far stay in the grid.
            var r = this._db.DataReader(sql);
            try
            {

                while (r.Read())
                {
                    // Each row array is sized to the reader's field count, so one array shape
                    // serves both query variants.
                    object[] linha = new object[r.FieldCount];
                    int i = 0;
                    int loopTo = r.FieldCount - 1;
                    for (i = 0; i <= loopTo; i++)
                        linha[i] = r.GetValue(i);

                    gridView.Rows.Add(linha);
                }
                r.Dispose();
                r.Close();
            }

            catch { }

        }

        /// <summary>
        /// Uses the same branch, date and CFOP filters as FillGridCfop, so the totals cover the
        /// same records as the detail grid in Lançamentos mode.
        /// </summary>
        public void FillGridParametros(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string sqlFiltro = "";

            sqlFiltro += " and trunc(a.data_movto) between '" + data_inicial.Text + "' and '" + data_final.Text + "' ";

            if (Convert.ToInt32(this.cbFilial.SelectedValue) != -1)
            {
                sqlFiltro = sqlFiltro + " and a.filial = " + this.cbFilial.SelectedValue + "";
            }

            try
            {
                if (this.txtCfop.Text.Length > 0) { sqlFiltro += " and a.nat_operacao = '" + this.txtCfop.Text.Replace("'", "''") + "' "; }
            }
            catch { }


            // The first half sums per operation type and CFOP; the second half sums per operation
            // type only, with a NULL CFOP and a "RESUMO" label. ORDER BY 2,1 sorts by CFOP, and
            // Oracle puts NULLs last in ascending order, so the two summary rows come last.
            // Example: SAIDA rows with CFOP 5102 at 100 and 50 and CFOP 6102 at 30 give SAIDA 5102
            // 150, SAIDA 6102 30, SAIDA RESUMO 180. The sums are not formatted, so this grid holds
            // numbers, not text. The 20 selected columns match the grid's 20 columns.
            string sql = "SELECT decode(a.tipo_operacao,'E','ENTRADA', 'S','SAIDA') tipo_operacao_res,       \r\n                            a.nat_operacao, \r\n                            sum(a.valor_contabil) valor_contabil_res, sum(a.base_icms) base_icms_res,\r\n                            sum(a.valor_icms) valor_icms_res, sum(a.base_ipi), sum(a.valor_ipi) valor_ipi_res, \r\n                            sum(a.base_icms_subst), sum(a.valor_icms_subst) valor_icms_subst_res,\r\n                            sum(a.base_pis) base_pis_res, sum(a.retencao_pis) retencao_pis_res, \r\n                            sum(a.base_cofins) base_cofins_res, sum(a.retencao_cofins) retencao_cofins_res,\r\n                            sum(a.retencao_csll) retencao_csll_res, sum(a.retencao_irrf) retencao_irrf_res,\r\n                            sum(a.base_iss) base_iss_res, sum(a.retencao_iss) retencao_iss_res,\r\n                            sum(a.retencao_irpj) retencao_irpj_res, sum(decode(a.iss_devido, 0, a.retencao_iss, a.iss_devido) ) iss_devido_res,\r\n                            sum(a.retencao_inss) retencao_inss_res\r\n                            from fisc_entrada_saida a\r\n                            where situacao = 0  and a.empresa    =  " + _empresa + sqlFiltro + " group by a.tipo_operacao, a.nat_operacao\r\n                            \r\n                            UNION ALL  \r\n                            \r\n                            SELECT decode(a.tipo_operacao,'E','ENTRADA RESUMO', 'S','SAIDA RESUMO') tipo_operacao_res,       \r\n                            NULL nat_operacao, \r\n                            sum(a.valor_contabil) valor_contabil_res, sum(a.base_icms) base_icms_res,\r\n                            sum(a.valor_icms) valor_icms_res, sum(a.base_ipi), sum(a.valor_ipi) valor_ipi_res, \r\n                            sum(a.base_icms_subst), sum(a.valor_icms_subst) valor_icms_subst_res,\r\n                            sum(a.base_pis) base_pis_res, sum(a.retencao_pis) retencao_pis_res, \r\n                            sum(a.base_cofins) base_cofins_res, sum(a.retencao_cofins) retencao_cofins_res,\r\n                            sum(a.retencao_csll) retencao_csll_res, sum(a.retencao_irrf) retencao_irrf_res,\r\n                            sum(a.base_iss) base_iss_res, sum(a.retencao_iss) retencao_iss_res,\r\n                            sum(a.retencao_irpj) retencao_irpj_res, sum(decode(a.iss_devido, 0, a.retencao_iss, a.iss_devido) ) iss_devido_res,\r\n                            sum(a.retencao_inss) retencao_inss_res\r\n                            from fisc_entrada_saida a\r\n                            where situacao = 0  and a.empresa    =  " + _empresa + sqlFiltro + " group by a.tipo_operacao  ORDER BY 2,1";


            var r = this._db.DataReader(sql);
            try
            {

                while (r.Read())
                {
                    object[] linha = new object[r.FieldCount];
                    int i = 0;
                    int loopTo = r.FieldCount - 1;
                    for (i = 0; i <= loopTo; i++)
                        linha[i] = r.GetValue(i);

                    gridView.Rows.Add(linha);
                }
                r.Dispose();
                r.Close();
            }

            catch { }

        }

        /// <summary>
        /// Runs both queries with the filter values as they are now.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            AtualizaGrid();
        }

        /// <summary>
        /// Exports the detail grid with its visual settings to a sheet named CFOP. A new exporter
        /// is built on each click, so the formatting handler is attached once per export.
        /// </summary>
        private void c1Button1_Click(object sender, EventArgs e)
        {

            ExportToExcelML excelExporter = new ExportToExcelML(this.radGridCfop);

            excelExporter.ExportVisualSettings = true;
            excelExporter.SheetName = "CFOP";
            excelExporter.ExcelCellFormatting += exporter_ExcelCellFormatting;


            try
            {
               
                DialogoBox.FileName = "Rel2295_analitico.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";



                // Nothing is written if the dialog is cancelled or the chosen name is empty.
                if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK && DialogoBox.FileName.Length > 0)
                {
                    this.Cursor = Cursors.WaitCursor;
                    excelExporter.RunExport(DialogoBox.FileName);

                    this.Cursor = Cursors.Default;


                    MessageBox.Show("Planilha exportada com sucesso");

                    // Opens the saved file with the program associated with its extension. A
                    // failure here also shows the permission message from the catch below.
                    Process.Start(DialogoBox.FileName);
                }

            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Previews the detail grid as it is displayed, including any grid filters the user has
        /// applied.
        /// </summary>
        private void c1Button2_Click(object sender, EventArgs e)
        {
            radGridCfop.PrintPreview();
        }

        /// <summary>
        /// Same flow as the detail export, but for the summary grid, on a sheet named Parametros
        /// with its own default file name.
        /// </summary>
        private void c1Button4_Click(object sender, EventArgs e)
        {
            ExportToExcelML excelExporter = new ExportToExcelML(this.radGridParametros);

            excelExporter.ExportVisualSettings = true;
            excelExporter.SheetName = "Parametros";
            excelExporter.ExcelCellFormatting += exporter_ExcelCellFormatting;

            try
            {

                DialogoBox.FileName = "Rel2295_resumo.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";


                if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK && DialogoBox.FileName.Length > 0)
                {
                    this.Cursor = Cursors.WaitCursor;
                    excelExporter.RunExport(DialogoBox.FileName);

                    this.Cursor = Cursors.Default;


                    MessageBox.Show("Planilha exportada com sucesso");

                    Process.Start(DialogoBox.FileName);
                }

            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Previews the summary grid.
        /// </summary>
        private void c1Button3_Click(object sender, EventArgs e)
        {
            radGridParametros.PrintPreview();
        }

        /// <summary>
        /// The components container owns the ImageList, so disposing it also releases the button
        /// images.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the filter header and two button groups, then the grids. "Notas Fiscais" holds
        /// export and preview for the detail grid, and "Resumo" holds them for the summary grid
        /// (image 1 is the Excel icon, image 0 the print icon). The detail grid has 42 fixed
        /// columns and the summary grid 20, with column generation off, so these definitions must
        /// stay in step with the SELECT column order in the fill methods. The Load handler is wired
        /// at the end.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatNFfiscal));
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
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn24 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn25 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn26 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn27 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn28 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn29 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn30 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn31 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn32 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn33 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn34 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn35 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn36 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn37 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn38 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn39 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn40 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn41 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn42 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn43 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn44 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn45 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn46 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn47 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn48 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn49 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn50 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn51 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn52 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn53 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn54 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn55 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn56 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn57 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn58 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn59 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn60 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn61 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn62 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.cbTipo = new System.Windows.Forms.ComboBox();
            this.radGroupBox2 = new Telerik.WinControls.UI.RadGroupBox();
            this.c1Button3 = new C1.Win.C1Input.C1Button();
            this.listImage = new System.Windows.Forms.ImageList(this.components);
            this.c1Button4 = new C1.Win.C1Input.C1Button();
            this.label1 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.txtCfop = new C1.Win.C1Input.C1TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.LblProduto = new System.Windows.Forms.Label();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.BtConsultar = new C1.Win.C1Input.C1Button();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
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
            this.painelCabecalho.Controls.Add(this.label4);
            this.painelCabecalho.Controls.Add(this.cbTipo);
            this.painelCabecalho.Controls.Add(this.radGroupBox2);
            this.painelCabecalho.Controls.Add(this.label1);
            this.painelCabecalho.Controls.Add(this.cbFilial);
            this.painelCabecalho.Controls.Add(this.label2);
            this.painelCabecalho.Controls.Add(this.txtCfop);
            this.painelCabecalho.Controls.Add(this.label3);
            this.painelCabecalho.Controls.Add(this.LblProduto);
            this.painelCabecalho.Controls.Add(this.data_final);
            this.painelCabecalho.Controls.Add(this.BtConsultar);
            this.painelCabecalho.Controls.Add(this.data_inicial);
            this.painelCabecalho.Controls.Add(this.radGroupBox1);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1184, 78);
            this.painelCabecalho.TabIndex = 0;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(543, 15);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(28, 13);
            this.label4.TabIndex = 197;
            this.label4.Text = "Tipo";
            // 
            // cbTipo
            // 
            this.cbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipo.FormattingEnabled = true;
            this.cbTipo.Location = new System.Drawing.Point(576, 12);
            this.cbTipo.Name = "cbTipo";
            this.cbTipo.Size = new System.Drawing.Size(126, 21);
            this.cbTipo.TabIndex = 196;
            // 
            // radGroupBox2
            // 
            this.radGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this.radGroupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radGroupBox2.Controls.Add(this.c1Button3);
            this.radGroupBox2.Controls.Add(this.c1Button4);
            this.radGroupBox2.HeaderText = "Resumo";
            this.radGroupBox2.Location = new System.Drawing.Point(1073, 8);
            this.radGroupBox2.Name = "radGroupBox2";
            this.radGroupBox2.Size = new System.Drawing.Size(99, 67);
            this.radGroupBox2.TabIndex = 195;
            this.radGroupBox2.Text = "Resumo";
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
            this.c1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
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
            this.c1Button4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.c1Button4.Click += new System.EventHandler(this.c1Button4_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(98, 15);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(27, 13);
            this.label1.TabIndex = 194;
            this.label1.Text = "Filial";
            // 
            // cbFilial
            // 
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(131, 12);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(391, 21);
            this.cbFilial.TabIndex = 193;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(242, 42);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 33;
            this.label2.Text = "à";
            // 
            // txtCfop
            // 
            this.txtCfop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCfop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtCfop.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCfop.Location = new System.Drawing.Point(438, 40);
            this.txtCfop.MaxLength = 10;
            this.txtCfop.Name = "txtCfop";
            this.txtCfop.Size = new System.Drawing.Size(84, 18);
            this.txtCfop.TabIndex = 190;
            this.txtCfop.Tag = null;
            this.txtCfop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtCfop.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.txtCfop.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(24, 42);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(101, 13);
            this.label3.TabIndex = 32;
            this.label3.Text = "Período de emissão";
            // 
            // LblProduto
            // 
            this.LblProduto.AutoSize = true;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProduto.Location = new System.Drawing.Point(397, 42);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(35, 13);
            this.LblProduto.TabIndex = 191;
            this.LblProduto.Text = "CFOP";
            // 
            // data_final
            // 
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(263, 39);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 31;
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsultar.Location = new System.Drawing.Point(841, 32);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(98, 38);
            this.BtConsultar.TabIndex = 3;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.UseVisualStyleBackColor = true;
            this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // data_inicial
            // 
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(131, 39);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 30;
            // 
            // radGroupBox1
            // 
            this.radGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this.radGroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radGroupBox1.Controls.Add(this.c1Button2);
            this.radGroupBox1.Controls.Add(this.c1Button1);
            this.radGroupBox1.HeaderText = "Notas Fiscais";
            this.radGroupBox1.Location = new System.Drawing.Point(945, 8);
            this.radGroupBox1.Name = "radGroupBox1";
            this.radGroupBox1.Size = new System.Drawing.Size(121, 67);
            this.radGroupBox1.TabIndex = 192;
            this.radGroupBox1.Text = "Notas Fiscais";
            // 
            // c1Button2
            // 
            this.c1Button2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button2.ImageIndex = 0;
            this.c1Button2.ImageList = this.listImage;
            this.c1Button2.Location = new System.Drawing.Point(68, 24);
            this.c1Button2.Name = "c1Button2";
            this.c1Button2.Size = new System.Drawing.Size(39, 38);
            this.c1Button2.TabIndex = 173;
            this.c1Button2.UseVisualStyleBackColor = true;
            this.c1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.c1Button2.Click += new System.EventHandler(this.c1Button2_Click);
            // 
            // c1Button1
            // 
            this.c1Button1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button1.ImageIndex = 1;
            this.c1Button1.ImageList = this.listImage;
            this.c1Button1.Location = new System.Drawing.Point(14, 24);
            this.c1Button1.Name = "c1Button1";
            this.c1Button1.Size = new System.Drawing.Size(39, 38);
            this.c1Button1.TabIndex = 171;
            this.c1Button1.UseVisualStyleBackColor = true;
            this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
            // 
            // LblProdutoConsultar
            // 
            this.LblProdutoConsultar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProdutoConsultar.Name = "LblProdutoConsultar";
            this.LblProdutoConsultar.Text = "Código do produto a consultar:";
            this.LblProdutoConsultar.Width = 181;
            // 
            // radGridCfop
            // 
            this.radGridCfop.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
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
            this.radGridCfop.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn1.EnableExpressionEditor = false;
            gridViewTextBoxColumn1.HeaderText = "Filial";
            gridViewTextBoxColumn1.Name = "column34";
            gridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn2.EnableExpressionEditor = false;
            gridViewTextBoxColumn2.HeaderText = "Lançamento";
            gridViewTextBoxColumn2.Name = "column1";
            gridViewTextBoxColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn2.Width = 70;
            gridViewTextBoxColumn3.EnableExpressionEditor = false;
            gridViewTextBoxColumn3.HeaderText = "Operação";
            gridViewTextBoxColumn3.Name = "column2";
            gridViewTextBoxColumn3.Width = 75;
            gridViewTextBoxColumn4.EnableExpressionEditor = false;
            gridViewTextBoxColumn4.HeaderText = "Documento";
            gridViewTextBoxColumn4.Name = "column3";
            gridViewTextBoxColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn4.Width = 75;
            gridViewTextBoxColumn5.EnableExpressionEditor = false;
            gridViewTextBoxColumn5.HeaderText = "Data Docto";
            gridViewTextBoxColumn5.Name = "column4";
            gridViewTextBoxColumn5.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn5.Width = 75;
            gridViewTextBoxColumn6.EnableExpressionEditor = false;
            gridViewTextBoxColumn6.HeaderText = "Data Entrada";
            gridViewTextBoxColumn6.Name = "column5";
            gridViewTextBoxColumn6.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn6.Width = 75;
            gridViewTextBoxColumn7.EnableExpressionEditor = false;
            gridViewTextBoxColumn7.HeaderText = "Espécie";
            gridViewTextBoxColumn7.Name = "column6";
            gridViewTextBoxColumn7.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn7.Width = 49;
            gridViewTextBoxColumn8.EnableExpressionEditor = false;
            gridViewTextBoxColumn8.HeaderText = "Tipo Consumidor";
            gridViewTextBoxColumn8.Name = "column8";
            gridViewTextBoxColumn8.Width = 119;
            gridViewTextBoxColumn9.EnableExpressionEditor = false;
            gridViewTextBoxColumn9.HeaderText = "Própria";
            gridViewTextBoxColumn9.Name = "column9";
            gridViewTextBoxColumn9.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn9.Width = 48;
            gridViewTextBoxColumn10.EnableExpressionEditor = false;
            gridViewTextBoxColumn10.HeaderText = "Situação";
            gridViewTextBoxColumn10.Name = "column10";
            gridViewTextBoxColumn10.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn11.EnableExpressionEditor = false;
            gridViewTextBoxColumn11.HeaderText = "Destinatário";
            gridViewTextBoxColumn11.Name = "column11";
            gridViewTextBoxColumn11.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn11.Width = 75;
            gridViewTextBoxColumn12.EnableExpressionEditor = false;
            gridViewTextBoxColumn12.HeaderText = "Emitente";
            gridViewTextBoxColumn12.Name = "column12";
            gridViewTextBoxColumn12.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn12.Width = 58;
            gridViewTextBoxColumn13.EnableExpressionEditor = false;
            gridViewTextBoxColumn13.HeaderText = "Valor Contábil";
            gridViewTextBoxColumn13.Name = "column13";
            gridViewTextBoxColumn13.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn13.Width = 79;
            gridViewTextBoxColumn14.EnableExpressionEditor = false;
            gridViewTextBoxColumn14.HeaderText = "CFOP";
            gridViewTextBoxColumn14.Name = "column14";
            gridViewTextBoxColumn14.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn14.Width = 47;
            gridViewTextBoxColumn15.EnableExpressionEditor = false;
            gridViewTextBoxColumn15.HeaderText = "Seq";
            gridViewTextBoxColumn15.Name = "column15";
            gridViewTextBoxColumn15.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn15.Width = 30;
            gridViewTextBoxColumn16.EnableExpressionEditor = false;
            gridViewTextBoxColumn16.HeaderText = "Descrição CFOP";
            gridViewTextBoxColumn16.Name = "column42";
            gridViewTextBoxColumn16.Width = 200;
            gridViewTextBoxColumn17.EnableExpressionEditor = false;
            gridViewTextBoxColumn17.HeaderText = "Base ICMS";
            gridViewTextBoxColumn17.Name = "column7";
            gridViewTextBoxColumn17.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn17.Width = 81;
            gridViewTextBoxColumn18.EnableExpressionEditor = false;
            gridViewTextBoxColumn18.HeaderText = "% ICMS";
            gridViewTextBoxColumn18.Name = "column16";
            gridViewTextBoxColumn18.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn19.EnableExpressionEditor = false;
            gridViewTextBoxColumn19.HeaderText = "Valor ICMS";
            gridViewTextBoxColumn19.Name = "column17";
            gridViewTextBoxColumn19.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn19.Width = 81;
            gridViewTextBoxColumn20.EnableExpressionEditor = false;
            gridViewTextBoxColumn20.HeaderText = "Base IPI";
            gridViewTextBoxColumn20.Name = "column18";
            gridViewTextBoxColumn20.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn20.Width = 81;
            gridViewTextBoxColumn21.EnableExpressionEditor = false;
            gridViewTextBoxColumn21.HeaderText = "% IPI";
            gridViewTextBoxColumn21.Name = "column19";
            gridViewTextBoxColumn21.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn21.Width = 40;
            gridViewTextBoxColumn22.EnableExpressionEditor = false;
            gridViewTextBoxColumn22.HeaderText = "Valor IPI";
            gridViewTextBoxColumn22.Name = "column20";
            gridViewTextBoxColumn22.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn22.Width = 78;
            gridViewTextBoxColumn23.EnableExpressionEditor = false;
            gridViewTextBoxColumn23.HeaderText = "Base ICMS Subst";
            gridViewTextBoxColumn23.Name = "column21";
            gridViewTextBoxColumn23.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn23.Width = 97;
            gridViewTextBoxColumn24.EnableExpressionEditor = false;
            gridViewTextBoxColumn24.HeaderText = "Valor ICMS Subst";
            gridViewTextBoxColumn24.Name = "column22";
            gridViewTextBoxColumn24.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn24.Width = 103;
            gridViewTextBoxColumn25.EnableExpressionEditor = false;
            gridViewTextBoxColumn25.HeaderText = "PIS";
            gridViewTextBoxColumn25.Name = "column23";
            gridViewTextBoxColumn25.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn25.Width = 83;
            gridViewTextBoxColumn26.EnableExpressionEditor = false;
            gridViewTextBoxColumn26.HeaderText = "COFINS";
            gridViewTextBoxColumn26.Name = "column24";
            gridViewTextBoxColumn26.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn26.Width = 76;
            gridViewTextBoxColumn27.EnableExpressionEditor = false;
            gridViewTextBoxColumn27.HeaderText = "CST PIS/Cofins";
            gridViewTextBoxColumn27.Name = "column33";
            gridViewTextBoxColumn27.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn27.Width = 82;
            gridViewTextBoxColumn28.EnableExpressionEditor = false;
            gridViewTextBoxColumn28.HeaderText = "CSLL";
            gridViewTextBoxColumn28.Name = "column25";
            gridViewTextBoxColumn28.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn28.Width = 69;
            gridViewTextBoxColumn29.EnableExpressionEditor = false;
            gridViewTextBoxColumn29.HeaderText = "IRRF";
            gridViewTextBoxColumn29.Name = "column26";
            gridViewTextBoxColumn29.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn29.Width = 80;
            gridViewTextBoxColumn30.EnableExpressionEditor = false;
            gridViewTextBoxColumn30.HeaderText = "ISS Ret";
            gridViewTextBoxColumn30.Name = "column27";
            gridViewTextBoxColumn30.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn30.Width = 78;
            gridViewTextBoxColumn31.EnableExpressionEditor = false;
            gridViewTextBoxColumn31.HeaderText = "INSS Ret";
            gridViewTextBoxColumn31.Name = "column28";
            gridViewTextBoxColumn31.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn31.Width = 75;
            gridViewTextBoxColumn32.EnableExpressionEditor = false;
            gridViewTextBoxColumn32.HeaderText = "ISS Devido";
            gridViewTextBoxColumn32.Name = "column29";
            gridViewTextBoxColumn32.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn32.Width = 89;
            gridViewTextBoxColumn33.EnableExpressionEditor = false;
            gridViewTextBoxColumn33.HeaderText = "Observação";
            gridViewTextBoxColumn33.Name = "column30";
            gridViewTextBoxColumn33.Width = 192;
            gridViewTextBoxColumn34.EnableExpressionEditor = false;
            gridViewTextBoxColumn34.HeaderText = "CFOP Serviços";
            gridViewTextBoxColumn34.Name = "column32";
            gridViewTextBoxColumn34.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn34.Width = 88;
            gridViewTextBoxColumn35.EnableExpressionEditor = false;
            gridViewTextBoxColumn35.HeaderText = "Lote Contábil";
            gridViewTextBoxColumn35.Name = "column31";
            gridViewTextBoxColumn35.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn35.Width = 86;
            gridViewTextBoxColumn36.EnableExpressionEditor = false;
            gridViewTextBoxColumn36.HeaderText = "Nome Destinatário";
            gridViewTextBoxColumn36.Name = "column35";
            gridViewTextBoxColumn36.Width = 160;
            gridViewTextBoxColumn37.EnableExpressionEditor = false;
            gridViewTextBoxColumn37.HeaderText = "CNPJ Destinatário";
            gridViewTextBoxColumn37.Name = "column36";
            gridViewTextBoxColumn37.Width = 160;
            gridViewTextBoxColumn38.EnableExpressionEditor = false;
            gridViewTextBoxColumn38.HeaderText = "Nome Emitente";
            gridViewTextBoxColumn38.Name = "column37";
            gridViewTextBoxColumn38.Width = 160;
            gridViewTextBoxColumn39.EnableExpressionEditor = false;
            gridViewTextBoxColumn39.HeaderText = "CNPJ Emitente";
            gridViewTextBoxColumn39.Name = "column38";
            gridViewTextBoxColumn39.Width = 160;
            gridViewTextBoxColumn40.EnableExpressionEditor = false;
            gridViewTextBoxColumn40.HeaderText = "Produto";
            gridViewTextBoxColumn40.Name = "column39";
            gridViewTextBoxColumn40.Width = 160;
            gridViewTextBoxColumn41.EnableExpressionEditor = false;
            gridViewTextBoxColumn41.HeaderText = "Conta Custo";
            gridViewTextBoxColumn41.Name = "column40";
            gridViewTextBoxColumn41.Width = 160;
            gridViewTextBoxColumn42.EnableExpressionEditor = false;
            gridViewTextBoxColumn42.HeaderText = "NCM";
            gridViewTextBoxColumn42.Name = "column41";
            gridViewTextBoxColumn42.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn42.Width = 100;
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
            gridViewTextBoxColumn17,
            gridViewTextBoxColumn18,
            gridViewTextBoxColumn19,
            gridViewTextBoxColumn20,
            gridViewTextBoxColumn21,
            gridViewTextBoxColumn22,
            gridViewTextBoxColumn23,
            gridViewTextBoxColumn24,
            gridViewTextBoxColumn25,
            gridViewTextBoxColumn26,
            gridViewTextBoxColumn27,
            gridViewTextBoxColumn28,
            gridViewTextBoxColumn29,
            gridViewTextBoxColumn30,
            gridViewTextBoxColumn31,
            gridViewTextBoxColumn32,
            gridViewTextBoxColumn33,
            gridViewTextBoxColumn34,
            gridViewTextBoxColumn35,
            gridViewTextBoxColumn36,
            gridViewTextBoxColumn37,
            gridViewTextBoxColumn38,
            gridViewTextBoxColumn39,
            gridViewTextBoxColumn40,
            gridViewTextBoxColumn41,
            gridViewTextBoxColumn42});
            this.radGridCfop.MasterTemplate.EnableFiltering = true;
            this.radGridCfop.Name = "radGridCfop";
            this.radGridCfop.ReadOnly = true;
            this.radGridCfop.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridCfop.Size = new System.Drawing.Size(1184, 468);
            this.radGridCfop.TabIndex = 1;
            this.radGridCfop.Text = "radGridView1";
            // 
            // radGridParametros
            // 
            this.radGridParametros.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.radGridParametros.BackColor = System.Drawing.SystemColors.Control;
            this.radGridParametros.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridParametros.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridParametros.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridParametros.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridParametros.Location = new System.Drawing.Point(0, 555);
            this.radGridParametros.Margin = new System.Windows.Forms.Padding(2);
            // 
            // 
            // 
            this.radGridParametros.MasterTemplate.AllowAddNewRow = false;
            this.radGridParametros.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn43.EnableExpressionEditor = false;
            gridViewTextBoxColumn43.HeaderText = "Tipo Operação";
            gridViewTextBoxColumn43.Name = "1";
            gridViewTextBoxColumn43.Width = 143;
            gridViewTextBoxColumn44.EnableExpressionEditor = false;
            gridViewTextBoxColumn44.HeaderText = "CFOP";
            gridViewTextBoxColumn44.Name = "2";
            gridViewTextBoxColumn44.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn44.Width = 64;
            gridViewTextBoxColumn45.EnableExpressionEditor = false;
            gridViewTextBoxColumn45.HeaderText = "Valor Contábil";
            gridViewTextBoxColumn45.Name = "3";
            gridViewTextBoxColumn45.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn45.Width = 104;
            gridViewTextBoxColumn46.EnableExpressionEditor = false;
            gridViewTextBoxColumn46.HeaderText = "Base ICMS";
            gridViewTextBoxColumn46.Name = "4";
            gridViewTextBoxColumn46.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn46.Width = 115;
            gridViewTextBoxColumn47.EnableExpressionEditor = false;
            gridViewTextBoxColumn47.HeaderText = "Valor ICMS";
            gridViewTextBoxColumn47.Name = "5";
            gridViewTextBoxColumn47.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn47.Width = 105;
            gridViewTextBoxColumn48.EnableExpressionEditor = false;
            gridViewTextBoxColumn48.HeaderText = "Base IPI";
            gridViewTextBoxColumn48.Name = "6";
            gridViewTextBoxColumn48.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn48.Width = 94;
            gridViewTextBoxColumn49.EnableExpressionEditor = false;
            gridViewTextBoxColumn49.HeaderText = "Valor IPI";
            gridViewTextBoxColumn49.Name = "column1";
            gridViewTextBoxColumn49.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn49.Width = 92;
            gridViewTextBoxColumn50.EnableExpressionEditor = false;
            gridViewTextBoxColumn50.HeaderText = "Base ICMS Subst";
            gridViewTextBoxColumn50.Name = "column2";
            gridViewTextBoxColumn50.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn50.Width = 115;
            gridViewTextBoxColumn51.EnableExpressionEditor = false;
            gridViewTextBoxColumn51.HeaderText = "Valor ICMS Subst";
            gridViewTextBoxColumn51.Name = "column3";
            gridViewTextBoxColumn51.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn51.Width = 114;
            gridViewTextBoxColumn52.EnableExpressionEditor = false;
            gridViewTextBoxColumn52.HeaderText = "Base PIS";
            gridViewTextBoxColumn52.Name = "column4";
            gridViewTextBoxColumn52.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn52.Width = 111;
            gridViewTextBoxColumn53.EnableExpressionEditor = false;
            gridViewTextBoxColumn53.HeaderText = "Valor PIS";
            gridViewTextBoxColumn53.Name = "column5";
            gridViewTextBoxColumn53.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn53.Width = 102;
            gridViewTextBoxColumn54.EnableExpressionEditor = false;
            gridViewTextBoxColumn54.HeaderText = "Base COFINS";
            gridViewTextBoxColumn54.Name = "column6";
            gridViewTextBoxColumn54.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn54.Width = 122;
            gridViewTextBoxColumn55.EnableExpressionEditor = false;
            gridViewTextBoxColumn55.HeaderText = "Valor COFINS";
            gridViewTextBoxColumn55.Name = "column7";
            gridViewTextBoxColumn55.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn55.Width = 102;
            gridViewTextBoxColumn56.EnableExpressionEditor = false;
            gridViewTextBoxColumn56.HeaderText = "CSLL";
            gridViewTextBoxColumn56.Name = "column8";
            gridViewTextBoxColumn56.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn56.Width = 102;
            gridViewTextBoxColumn57.EnableExpressionEditor = false;
            gridViewTextBoxColumn57.HeaderText = "IRRF";
            gridViewTextBoxColumn57.Name = "column9";
            gridViewTextBoxColumn57.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn57.Width = 95;
            gridViewTextBoxColumn58.EnableExpressionEditor = false;
            gridViewTextBoxColumn58.HeaderText = "Base ISS";
            gridViewTextBoxColumn58.Name = "column10";
            gridViewTextBoxColumn58.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn58.Width = 105;
            gridViewTextBoxColumn59.EnableExpressionEditor = false;
            gridViewTextBoxColumn59.HeaderText = "ISS Ret";
            gridViewTextBoxColumn59.Name = "column11";
            gridViewTextBoxColumn59.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn59.Width = 91;
            gridViewTextBoxColumn60.EnableExpressionEditor = false;
            gridViewTextBoxColumn60.HeaderText = "IRPJ";
            gridViewTextBoxColumn60.Name = "column12";
            gridViewTextBoxColumn60.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn60.Width = 89;
            gridViewTextBoxColumn61.EnableExpressionEditor = false;
            gridViewTextBoxColumn61.HeaderText = "ISS Devido";
            gridViewTextBoxColumn61.Name = "column13";
            gridViewTextBoxColumn61.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn61.Width = 93;
            gridViewTextBoxColumn62.EnableExpressionEditor = false;
            gridViewTextBoxColumn62.HeaderText = "INSS";
            gridViewTextBoxColumn62.Name = "column14";
            gridViewTextBoxColumn62.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn62.Width = 71;
            this.radGridParametros.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn43,
            gridViewTextBoxColumn44,
            gridViewTextBoxColumn45,
            gridViewTextBoxColumn46,
            gridViewTextBoxColumn47,
            gridViewTextBoxColumn48,
            gridViewTextBoxColumn49,
            gridViewTextBoxColumn50,
            gridViewTextBoxColumn51,
            gridViewTextBoxColumn52,
            gridViewTextBoxColumn53,
            gridViewTextBoxColumn54,
            gridViewTextBoxColumn55,
            gridViewTextBoxColumn56,
            gridViewTextBoxColumn57,
            gridViewTextBoxColumn58,
            gridViewTextBoxColumn59,
            gridViewTextBoxColumn60,
            gridViewTextBoxColumn61,
            gridViewTextBoxColumn62});
            this.radGridParametros.MasterTemplate.EnableFiltering = true;
            this.radGridParametros.Name = "radGridParametros";
            this.radGridParametros.ReadOnly = true;
            this.radGridParametros.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridParametros.Size = new System.Drawing.Size(1184, 199);
            this.radGridParametros.TabIndex = 3;
            this.radGridParametros.Text = "radGridView1";
            // 
            // FormRelatNFfiscal
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1184, 754);
            this.Controls.Add(this.radGridParametros);
            this.Controls.Add(this.radGridCfop);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormRelatNFfiscal";
            this.Text = "Relatorio de Notas Escrita Fiscal";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRelatNFfiscal_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox2)).EndInit();
            this.radGroupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtCfop)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox1)).EndInit();
            this.radGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridParametros.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridParametros)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
