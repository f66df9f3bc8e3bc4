/*
 * Loads fiscal entry and exit documents from an Oracle database for a date range, an optional
 * branch and an optional CFOP, and shows them in two read-only grids: one row per document with
 * each tax split into retained and credited amounts, and a per-CFOP summary with a total row. Load
 * copies session, company and branch from BelvebexConecta, fills the branch combo, sets the
 * Telerik localization and creates the BancoDados connection that both queries read through, so
 * Load must run before Consultar is pressed. Consultar calls AtualizaGrid, which refills both
 * grids. Each grid has one button that exports it to an ExcelML file and one that opens a print
 * preview. The static Default property keeps one shared instance of the form.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Input;
using System.Diagnostics;
using WindowsFormsApplication1.UI.Translate;
using Microsoft.VisualBasic;
using ClasseBelvebex;
using Belvebex.UI.Translate;

using Telerik.WinControls.UI;


namespace Belvebex {
    public partial class FormRelatNFretem : Form {

        /// <summary>
        /// Builds the controls, then makes this the shared instance if none exists yet. Only the
        /// Default getter attaches the FormClosed handler that clears that field again.
        /// </summary>
        public FormRelatNFretem() {
            InitializeComponent();
            if (defaultInstance == null)
                defaultInstance = this;

        }

        #region Default Instance

        /// <summary>
        /// Shared instance returned by Default. It is null before the first use and after the
        /// shared instance closes.
        /// </summary>
        private static FormRelatNFretem defaultInstance;

        /// <summary>
        /// Creates the form on first access and hooks FormClosed, so a later access after closing
        /// builds a new form instead of returning the closed one.
        /// </summary>
        public static FormRelatNFretem Default {
            get {
                if (defaultInstance == null) {
                    defaultInstance = new FormRelatNFretem();
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }
                return defaultInstance;
            }
        }

        #endregion

        #region "Atributos"
        public int CodigoEmpresa;
        public int CodigoFilial;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public decimal MeuEstilo = 1;
        string Sessao = "";
        /// <summary>
        /// Company code taken at Load. It is concatenated into every query, so rows from other
        /// companies never appear.
        /// </summary>
        int _empresa;
        /// <summary>
        /// Branch taken at Load. It is used only to build the window title; the branch filter on
        /// the queries comes from cbFilial.
        /// </summary>
        int _filial;
        public string tituloConsultar = "";
        string tituloPrograma = "";
        /// <summary>
        /// Connection wrapper created at the end of Load from Classe's connection string.
        /// FillGridCfop and FillGridParametros read through it, so calling them before Load would
        /// dereference null.
        /// </summary>
        BancoDados _db;
        #endregion
        #region "Form Eventos"

        /// <summary>
        /// Static handler, so it clears the field regardless of which instance raised the event.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e) {
            defaultInstance = null;
        }

        //*********************************************************************************************
        //            Funcões para carregas os combos
        //*********************************************************************************************

        private void FormRelatNFretem_Load(object sender, EventArgs e) {
            // Session, company and branch are copied once at Load. Later changes in
            // BelvebexConecta do not reach this form until it is reopened.
            Sessao = BelvebexConecta.Default.Sessao;
            // Classe needs the session before DBRetornaValor and ConexaoString are called below.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // pega o nome da empresa
            string empfilNome = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            this.tituloPrograma = Belvebex.Default.DescricaoPrograma;
            // The title joins the program description with the fantasia name and the
            // (empresa/filial) pair returned by the query above.
            this.Text = tituloPrograma + " - " + empfilNome;


            // Lists the branches of the current company that the logged-in user is linked to, plus
            // one extra row with code -1 labelled "Todas as filiais". The union is sorted by the
            // display name (column 2). In both fill methods, code -1 means no branch filter.
            string strQuery = @"select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", strQuery);

            // Preselects the all-branches row. SelectedValue matches with Equals, so the decimal
            // literal selects the row only if the combo's value column holds decimals; an int -1
            // would not match.
            cbFilial.SelectedValue = -1M;

            // CurrentProvider is static, so these two lines replace the grid and print-dialog
            // texts for every Telerik control in the process, not just this form.
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.Localization.RadGridLocalizationProvider>.CurrentProvider = new WindowsFormsApplication1.UI.Translate.RadGridTranslate();
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.PrintDialogsLocalizationProvider>.CurrentProvider = new global::Belvebex.UI.Translate.PrintPreviewTranslate();

            _db = new BancoDados(Classe.ConexaoString());

        }

        #endregion

        #region "Grid View Eventos"

        /// <summary>
        /// Shared by both exports. Header cells get a black bottom border of weight 2, and the cell
        /// at grid row index 2, column index 1 gets a yellow fill with wrapped text. Every other
        /// cell keeps the visual settings exported from the grid.
        /// </summary>
        private void exporter_ExcelCellFormatting(object sender, Telerik.WinControls.UI.Export.ExcelML.ExcelCellFormattingEventArgs e) {

            if (e.GridRowInfoType.Equals(typeof(GridViewTableHeaderRowInfo))) {
                Telerik.WinControls.UI.Export.ExcelML.BorderStyles border = new Telerik.WinControls.UI.Export.ExcelML.BorderStyles();
                border.Color = Color.Black;
                border.Weight = 2;
                border.LineStyle = Telerik.WinControls.UI.Export.ExcelML.LineStyle.Continuous;
                border.PositionType = Telerik.WinControls.UI.Export.ExcelML.PositionType.Bottom;
                e.ExcelStyleElement.Borders.Add(border);
            } else if (e.GridRowIndex == 2) {
                if (e.GridColumnIndex == 1) {
                    e.ExcelStyleElement.InteriorStyle.Color = Color.Yellow;
                    e.ExcelStyleElement.AlignmentElement.WrapText = true;
                }
            }
        }
        /// <summary>
        /// DoEvents lets pending messages such as the button repaint run before the blocking
        /// queries. BeginUpdate and EndUpdate around each fill stop the grid from redrawing on
        /// every added row.
        /// </summary>
        private void AtualizaGrid() {
            Application.DoEvents();

            radGridCfop.BeginUpdate();
            FillGridCfop(radGridCfop);
            radGridCfop.EndUpdate();

            radGridParametros.BeginUpdate();
            FillGridParametros(radGridParametros);
            radGridParametros.EndUpdate();

        }

        /// <summary>
        /// Rows are added positionally: reader column i lands in grid column i. The SELECT must
        /// therefore keep exactly the 25 columns, in the same order, as the grid defined in the
        /// designer (Data, Documento, Emitente, CFOP, Descrição CFOP, then the tax pairs).
        /// </summary>
        public void FillGridCfop(RadGridView gridView) {
            gridView.Rows.Clear();

            string strWhere = "";

            // Both dates are compared as text in the pickers' short format, so Oracle converts
            // them with the session's date format. trunc drops the time of day, which makes both
            // ends of the range inclusive.
            strWhere += " and trunc(data_docto) between '" + data_inicial.Text + "' and '" + data_final.Text + "' ";

            // The -1 row ("Todas as filiais") skips the branch condition. Any other value
            // restricts a.filial to that branch.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1) {
                strWhere += " and a.filial = " + cbFilial.SelectedValue;
            }

            try {
                // An exact match on nat_operacao. Single quotes are doubled so the typed text
                // stays inside the SQL literal.
                if (txtCfop.Text.Length > 0)
                    strWhere += " and a.nat_operacao = '" + txtCfop.Text.Replace("'", "''") + "' ";
            } catch { }

            string strSQL = "";
            // The first branch covers documents with a matching admm_aviso row (same company,
            // branch, document, series and supplier, situacao <> 1). Each calcula_* flag sends the
            // amount to the retained column unless the flag is 'N'. For example, retencao_pis 100
            // with calcula_pis 'N' gives 0 retained and 100 credit; any other flag gives 100
            // retained and 0 credit. The second branch covers documents without such a row: PIS,
            // CSLL, IRPJ, COFINS and IRRF go wholly to credit, and the combined PIS/Cofins/CSLL
            // pair is 0. strWhere is appended to both branches, so the filters apply to each.
            strSQL = @"select to_char(a.data_docto, 'dd/mm/yyyy'),a.documento,b.nome,a.nat_operacao, F_FISC_CFOP_descricao(a.nat_operacao, a.nat_operacao_seq) desc_cfop,
                        decode(c.calcula_pis,'N',0,a.retencao_pis) retencao_pis,
                        decode(c.calcula_pis,'N',a.retencao_pis,0) credito_pis,
                        decode(c.calcula_csll,'N',0,a.retencao_csll) retencao_csll,
                        decode(c.calcula_csll,'N',a.retencao_csll,0) credito_csll,
                        decode(c.calcula_piscofinscsll,'N',0,c.valor_pis_cofins_csll) retencao_piscofindcsll,
                        decode(c.calcula_piscofinscsll,'N',c.valor_pis_cofins_csll,0) credito_piscofindcsll,                        
                        a.retencao_iss,
                        a.credito_iss,
                        a.retencao_irpj,
                        a.credito_irpj,
                        a.retencao_inss,
                        a.credito_inss,                        
                        decode (a.tipo_operacao, 'S',a.valor_icms,0) valor_icms,
                        a.valor_icms credito_icms,
                        --a.credito_icms,
                        a.valor_ipi,
                        a.credito_ipi,
                        decode(c.calcula_cofins,'N',0,a.retencao_cofins) retencao_cofins,
                        decode(c.calcula_cofins,'N',a.retencao_cofins,0) credito_cofins,
                        decode(c.calcula_ir,'N',0,a.retencao_irrf) retencao_irrf,
                        decode(c.calcula_ir,'N',a.retencao_irrf,0) credito_irrf
                        from fisc_entrada_saida a, sist_correntista b, admm_aviso c
                        where a.emitente=b.codigo                        
                        and c.empresa = a.empresa
                        and c.filial = a.filial
                        and c.docto_entrada = a.documento
                        and c.serie = a.serie
                        and c.situacao <> 1
                        and c.fornecedor = a.emitente  and a.empresa    =  " + _empresa + strWhere + @" 
                        union all
                        select to_char(a.data_docto, 'dd/mm/yyyy'),a.documento,b.nome,a.nat_operacao, F_FISC_CFOP_descricao(a.nat_operacao, a.nat_operacao_seq) desc_cfop,
                        0 retencao_pis,
                        a.retencao_pis credito_pis,
                        0 retencao_csll,
                        a.retencao_csll credito_csll,
                        0 retencao_piscofindcsll,
                        0 credito_piscofindcsll,                        
                        a.retencao_iss,
                        a.credito_iss,
                        0 retencao_irpj,
                        a.retencao_irpj credito_irpj,
                        a.retencao_inss,
                        a.credito_inss,                        
                        decode (a.tipo_operacao, 'S',a.valor_icms,0) valor_icms,
                        a.credito_icms,
                        a.valor_ipi,
                        a.credito_ipi,
                        0 retencao_cofins,
                        a.retencao_cofins credito_cofins,
                        0 retencao_irrf,
                        a.retencao_irrf credito_irrf
                        from fisc_entrada_saida a, sist_correntista b
                        where a.emitente=b.codigo
                        and a.empresa||a.filial||a.documento||a.serie||a.emitente not in ( select c.empresa||c.filial||c.docto_entrada||c.serie||c.fornecedor 
                                                                                                        from admm_aviso c
                                                                                                        where c.empresa = a.empresa
                                                                                                           and c.filial = a.filial
                                                                                                           and c.docto_entrada = a.documento
                                                                                                           and c.serie = a.serie
                                                                                                           and c.situacao <> 1
                                                                                                           and c.fornecedor = a.emitente
                                                                                                     )
                        and a.empresa    =  " + _empresa + strWhere + " order by 1,2 asc ";


            OracleDataReader odr = _db.DataReader(strSQL);

            try {
                // Copies every field of the current row into an array in reader order. Null
                // database values enter the grid as DBNull.
                while (odr.Read()) {
                    object[] param = new object[odr.FieldCount];

                    for (int i = 0; i < odr.FieldCount; i++) {
                        param[i] = odr.GetValue(i);
                    }
                    gridView.Rows.Add(param);
                }
                odr.Dispose();
                odr.Close();
            } catch{
            }
        }

        /// <summary>
        /// Applies the same date, branch and CFOP filters as FillGridCfop. It fills the 20 summary
        /// columns positionally, in the same way.
        /// </summary>
        public void FillGridParametros(RadGridView gridView) {
            gridView.Rows.Clear();

            string strWhere = "";
            strWhere += " and trunc(data_docto) between '" + data_inicial.Text + "' and '" + data_final.Text + "' ";

            if (Convert.ToInt32(cbFilial.SelectedValue) != -1) {
                strWhere += " and a.filial = " + cbFilial.SelectedValue;
            }

            try {
                if (txtCfop.Text.Length > 0)
                    strWhere += " and a.nat_operacao = '" + txtCfop.Text.Replace("'", "''") + "' ";
            } catch { }

            // The first part sums documents with situacao 0 per CFOP, labelled ENTRADA. The second
            // part adds one total row labelled ENTRADA RESUMO with a null CFOP. ORDER BY 2,1 sorts
            // by CFOP ascending, and Oracle places nulls last in ascending order, so the total row
            // ends up at the bottom. ISS devido falls back to retencao_iss when iss_devido is 0: a
            // row with iss_devido 0 and retencao_iss 50 adds 50, while a row with iss_devido 30
            // adds 30.
            string strSQL = @"SELECT decode(a.tipo_operacao,'E','ENTRADA', 'S','SAIDA') tipo_operacao_res,       
                            a.nat_operacao, 
                            sum(a.valor_contabil) valor_contabil_res, sum(a.base_icms) base_icms_res,
                            sum(a.valor_icms) valor_icms_res, sum(a.base_ipi), sum(a.valor_ipi) valor_ipi_res, 
                            sum(a.base_icms_subst), sum(a.valor_icms_subst) valor_icms_subst_res,
                            sum(a.base_pis) base_pis_res, sum(a.retencao_pis) retencao_pis_res, 
                            sum(a.base_cofins) base_cofins_res, sum(a.retencao_cofins) retencao_cofins_res,
                            sum(a.retencao_csll) retencao_csll_res, sum(a.retencao_irrf) retencao_irrf_res,
                            sum(a.base_iss) base_iss_res, sum(a.retencao_iss) retencao_iss_res,
                            sum(a.retencao_irpj) retencao_irpj_res, sum(decode(a.iss_devido, 0, a.retencao_iss, a.iss_devido) ) iss_devido_res,
                            sum(a.retencao_inss) retencao_inss_res
                            from fisc_entrada_saida a
                            where situacao = 0 
                            and a.tipo_operacao = 'E'  and a.empresa    =  " + _empresa + strWhere + @" group by a.tipo_operacao, a.nat_operacao
                            
                            UNION ALL  
                            
                            SELECT decode(a.tipo_operacao,'E','ENTRADA RESUMO', 'S','SAIDA RESUMO') tipo_operacao_res,       
                            NULL nat_operacao, 
                            sum(a.valor_contabil) valor_contabil_res, sum(a.base_icms) base_icms_res,
                            sum(a.valor_icms) valor_icms_res, sum(a.base_ipi), sum(a.valor_ipi) valor_ipi_res, 
                            sum(a.base_icms_subst), sum(a.valor_icms_subst) valor_icms_subst_res,
                            sum(a.base_pis) base_pis_res, sum(a.retencao_pis) retencao_pis_res, 
                            sum(a.base_cofins) base_cofins_res, sum(a.retencao_cofins) retencao_cofins_res,
                            sum(a.retencao_csll) retencao_csll_res, sum(a.retencao_irrf) retencao_irrf_res,
                            sum(a.base_iss) base_iss_res, sum(a.retencao_iss) retencao_iss_res,
                            sum(a.retencao_irpj) retencao_irpj_res, sum(decode(a.iss_devido, 0, a.retencao_iss, a.iss_devido) ) iss_devido_res,
                            sum(a.retencao_inss) retencao_inss_res
                            from fisc_entrada_saida a
                            where situacao = 0 
                            and a.tipo_operacao = 'E'  and a.empresa    =  " + _empresa + strWhere + " group by a.tipo_operacao  ORDER BY 2,1";

            OracleDataReader odr = _db.DataReader(strSQL);

            try {
                // Same positional copy as in FillGridCfop. The order of the select list decides
                // which grid column each value lands in.
                while (odr.Read()) {
                    object[] param = new object[odr.FieldCount];

                    for (int i = 0; i < odr.FieldCount; i++) {
                        param[i] = odr.GetValue(i);
                    }
                    gridView.Rows.Add(param);
                }
                odr.Dispose();
                odr.Close();
            } catch{
            }
        }


        #endregion

        /// <summary>
        /// Refreshes both grids with the filters currently on screen. Nothing is loaded until this
        /// button is pressed.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e) {
            AtualizaGrid();
        }

        /// <summary>
        /// Exports the detail grid to an ExcelML file on a sheet named CFOP. The header and cell
        /// formatting comes from exporter_ExcelCellFormatting. The export runs only when the dialog
        /// returns OK with a non-empty name; Process.Start then opens the file with its associated
        /// application.
        /// </summary>
        private void c1Button1_Click(object sender, EventArgs e)//exporta cfop Excel 
        {
            Telerik.WinControls.UI.Export.ExportToExcelML excelExporter = new Telerik.WinControls.UI.Export.ExportToExcelML(radGridCfop);

            excelExporter.ExportVisualSettings = true;

            //Set the sheet name.
            excelExporter.SheetName = "CFOP";
            excelExporter.ExcelCellFormatting += exporter_ExcelCellFormatting;

            //// ask the user for export file path
            try {

                // DialogoBox is shared with the summary export, so the file name and filter are
                // reset on every click.
                DialogoBox.FileName = "Rel2295_analitico.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0) {
                    this.Cursor = Cursors.WaitCursor;
                    //export to Excel
                    excelExporter.RunExport(DialogoBox.FileName);

                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Planilha exportada com sucesso");

                    Process.Start(DialogoBox.FileName);
                }
            } catch {
                // Any exception from the dialog, the export or opening the file ends here. The
                // cursor is restored and the permission message is shown.
                this.Cursor = Cursors.Default;
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        private void c1Button2_Click(object sender, EventArgs e) {
            // Opens a preview of the detail grid. The print dialog uses the provider installed at
            // Load.
            radGridCfop.PrintPreview();
        }

        private void c1Button4_Click(object sender, EventArgs e) {
            // Works the same way as the detail export, but on the summary grid, with sheet name
            // Parametros and the default file name Rel2295_resumo.xls.
            Telerik.WinControls.UI.Export.ExportToExcelML excelExporter = new Telerik.WinControls.UI.Export.ExportToExcelML(radGridParametros);

            excelExporter.ExportVisualSettings = true;

            //Set the sheet name.
            excelExporter.SheetName = "Parametros";
            excelExporter.ExcelCellFormatting += exporter_ExcelCellFormatting;

            //// ask the user for export file path
            try {

                DialogoBox.FileName = "Rel2295_resumo.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0) {
                    this.Cursor = Cursors.WaitCursor;
                    //export to Excel
                    excelExporter.RunExport(DialogoBox.FileName);

                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Planilha exportada com sucesso");

                    Process.Start(DialogoBox.FileName);
                }
            } catch {
                this.Cursor = Cursors.Default;
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        private void c1Button3_Click(object sender, EventArgs e) {
            // Opens a preview of the summary grid.
            radGridParametros.PrintPreview();
        }

    }
}
