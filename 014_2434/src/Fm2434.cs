/*
 * Code-behind for a read-only report form with three tabs. Load reads command-line switches into
 * session fields and checks that they are present. It then points both data sources at one Oracle
 * connection string and fills the four filter lookups. Consultar copies the date range and the
 * four lookup selections into the same seven parameters of each of the three grid queries, then
 * fills DsGrid once, which feeds every tab. The collapse, expand, Excel and print buttons each act
 * on the main view of whichever tab is selected. Mouse hot-tracking highlights the row under the
 * cursor in the first grid only.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using ClasseBelvebex;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraPrinting;

namespace _2434 {
    public partial class Fm2434 : Form {

        #region Variaveis

        /// <summary>
        /// Defaults of 1 for company and 25 for user are pushed to the shared connection object at
        /// the start of Load, before the command line is read; afterwards they are replaced by the
        /// parsed switches.
        /// </summary>
        int _empresa = 1;
        int _filial;
        int _usuario = 25;
        /// <summary>
        /// Because this default is non-empty, the session check in Load passes even when no -s
        /// switch is given.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        /// <summary>
        /// Overwritten by the -p switch in Load.
        /// </summary>
        public string programaAmbiente = "23";
        /// <summary>
        /// Shared helper that receives the session in Load and supplies the connection string used
        /// by both data sources.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        string Sessao;

        #endregion

        /// <summary>
        /// The tab header is hidden only when the control has one page or none; with the three
        /// pages built by the designer it stays visible.
        /// </summary>
        public Fm2434() {
            InitializeComponent();

            if (tcRelatorio.TabPages.Count <= 1) {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }
            // Defaults the period to the whole current month: in a 30-day month the editors get
            // day 1 and day 30; in February of a leap year, day 1 and day 29.
            DateTime DtAtual = DateTime.Today;
            int QtdDias = DateTime.DaysInMonth(DtAtual.Year, DtAtual.Month);
            DateTime ini = new DateTime(DtAtual.Year, DtAtual.Month, 1);
            DateTime final = new DateTime(DtAtual.Year, DtAtual.Month, QtdDias);

            EdDataIni.DateTime = ini;
            EdDataFim.DateTime = final;
        }

        #region Formulário

        /// <summary>
        /// Runs in this order: push the default session values, parse the switches, stop if any
        /// required one is empty, convert them, push the real values, connect both data sources,
        /// then fill the filters. DsGrid is not filled here; that waits for Consultar.
        /// </summary>
        private void Fm2333_Load(object sender, EventArgs e) {
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            // The first element is the program path. Each later element is matched by its first
            // two characters, and the rest of the text becomes the value, so "-e3" sets the
            // company text to "3".
            string[] args = Environment.GetCommandLineArgs();
            try {
                //ambiente, parametros para o executável
                for (int i = 0; i < args.Length; i++) {
                    // An argument shorter than two characters makes Substring throw. The empty
                    // catch then ends the whole loop, so any switches after it are not read.
                    if (args[i].Substring(0, 2) == "-s")
                        sessaoAmbiente = args[i].Substring(2, args[i].Length - 2);
                    else if (args[i].Substring(0, 2) == "-u")
                        usuarioAmbiente = args[i].Substring(2, args[i].Length - 2);
                    else if (args[i].Substring(0, 2) == "-e")
                        empresaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    else if (args[i].Substring(0, 2) == "-f")
                        filialAmbiente = args[i].Substring(2, args[i].Length - 2);
                    else if (args[i].Substring(0, 2) == "-p")
                        programaAmbiente = args[i].Substring(2, args[i].Length - 2);
                }
            } catch {
                //Se executado fora do ambiente, dá erro e continua
            }

            // This warns and stops the load before the conversions below.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1) {
                System.Windows.Forms.MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }
            // Convert.ToInt32 throws on non-numeric text, and nothing in Load catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            // The session is handed to Classe before ConexaoString is called below, so that call
            // runs with the parsed session rather than the default one.
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            string strCon = Classe.ConexaoString();
            // The "XpoProvider=Oracle;" prefix selects the provider for the custom connection
            // string. The one parameters object is assigned to both DsFiltro and DsGrid, so
            // lookups and report grids use the same database.
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters dbObject = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters { ConnectionString = "XpoProvider=Oracle;" + strCon };
            DsFiltro.ConnectionParameters = dbObject;
            DsGrid.ConnectionParameters = dbObject;

            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsFiltro.Queries["QryFilial"]).Parameters, "P_EMPRESA").Value = _empresa;
            DsFiltro.Fill();
        }

        #endregion

        #region Métodos botões

        /// <summary>
        /// Picks the main view of the selected tab. If no tab matches, nothing happens. The hidden
        /// secondary views (gridView1, gridView3, gridView5) are never affected.
        /// </summary>
        private void BtAgrupar_Click(object sender, EventArgs e) {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex) {
                EncolherGrid(GvMargemContrib);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio1.TabIndex) {
                EncolherGrid(gridView2);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex) {
                EncolherGrid(gridView4);
            }
        }

        /// <summary>
        /// Collapses every group level. The first grid groups on three columns, the two summary
        /// grids on one.
        /// </summary>
        private void EncolherGrid(DevExpress.XtraGrid.Views.Grid.GridView grid) {
            grid.CollapseAllGroups();
        }

        private void BtDesagrupar_Click(object sender, EventArgs e) {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex) {
                ExpandGrid(GvMargemContrib);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio1.TabIndex) {
                ExpandGrid(gridView2);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex) {
                ExpandGrid(gridView4);
            }
        }

        private void ExpandGrid(DevExpress.XtraGrid.Views.Grid.GridView grid) {
            grid.ExpandAllGroups();
        }

        /// <summary>
        /// Exports the main view of the selected tab, suggesting the tab caption as the file name.
        /// </summary>
        private void BtExcel_Click(object sender, EventArgs e) {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex) {
                GeraExcel(GvMargemContrib, tbRelatorio.Text);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio1.TabIndex) {
                GeraExcel(gridView2, tbRelatorio1.Text);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex) {
                GeraExcel(gridView4, tbRelatorio2.Text);
            }
        }

        /// <summary>
        /// Any exception, whether from the dialog or from writing the file, ends up in the
        /// folder-permission message. Cancelling the dialog does nothing.
        /// </summary>
        private void GeraExcel(DevExpress.XtraGrid.Views.Grid.GridView grid, string fileName) {
            try {
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                if (saveFileDialog.ShowDialog() == DialogResult.OK) {
                    // Guards against an empty file name even after OK was pressed.
                    if (saveFileDialog.FileName.Length > 0) {
                        grid.ExportToXlsx(saveFileDialog.FileName);
                        MessageBox.Show("Relatório exportado com sucesso", "Informação",
                            MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            } catch {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Only checks that both date editors show some text; it does not check that the start date
        /// comes before the end date.
        /// </summary>
        private void BtConsulta_Click(object sender, EventArgs e) {
            if (EdDataIni.Text != "" && EdDataFim.Text != "") {

                // Every tab satisfies this test, so all three queries always get the same filter
                // values. That lets the single DsGrid.Fill below refresh all tabs at once.
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex || 
                    tcRelatorio.SelectedTabPageIndex == tbRelatorio1.TabIndex || 
                    tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex) {
                    // Query de Comissão Faturamento Supervisor
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_INICIAL").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_FINAL").Value = EdDataFim.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_REPRESENTANTE").Value = Convert.ToDecimal(CbVendedor.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_SUPERVISOR").Value = Convert.ToDecimal(CbSupervisor.EditValue);

                    // Query de Resumo Vendedores
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_DATA_INICIAL").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_DATA_FINAL").Value = EdDataFim.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_REPRESENTANTE").Value = Convert.ToDecimal(CbVendedor.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoVendedor"]).Parameters, "P_SUPERVISOR").Value = Convert.ToDecimal(CbSupervisor.EditValue);


                    // Query Resumo Supervisor
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_DATA_INICIAL").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_DATA_FINAL").Value = EdDataFim.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_REPRESENTANTE").Value = Convert.ToDecimal(CbVendedor.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryResumoSupervisor"]).Parameters, "P_SUPERVISOR").Value = Convert.ToDecimal(CbSupervisor.EditValue);
                }

                // The wait form is opened before the fill. It is closed after the try/catch, so it
                // also closes when the fill fails; any error text is shown first.
                try {
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();
                } catch (Exception Erro) {
                    System.Windows.Forms.MessageBox.Show(Erro.Message);
                }
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();
            } else {
                System.Windows.Forms.MessageBox.Show("Favor informar as datas!", 
                    "Follow-up", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
            }
        }

        #endregion

        #region Style Grids

        /// <summary>
        /// Row handle under the mouse in the first grid, or int.MinValue when the mouse is over no
        /// cell. The setter repaints both the old and the new row so RowCellStyle can move the
        /// highlight. It skips repainting when the handle has not changed, which happens on most
        /// mouse moves inside one row.
        /// </summary>
        private int HotTrackRow {
            get {
                return hotTrackRow;
            }
            set {
                if (hotTrackRow != value) {
                    int prevHandle = hotTrackRow;
                    hotTrackRow = value;
                    GvMargemContrib.RefreshRow(prevHandle);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }
        private int hotTrackRow = int.MinValue;

        #region Grid Comissão Supervisor

        /// <summary>
        /// Wired only to GvMargemContrib, so sender is always that view. Headers, group rows and
        /// empty space count as "no row".
        /// </summary>
        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e) {
            GridView view = sender as GridView;
            GridHitInfo info = view.CalcHitInfo(new Point(e.X, e.Y));
            if (info.InRowCell) HotTrackRow = info.RowHandle;
            else HotTrackRow = int.MinValue;
        }
        /// <summary>
        /// Called for every cell as it is painted. Cells of the hot-tracked row are drawn in
        /// cornflower blue, overriding the odd and even row colours.
        /// </summary>
        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e) {
            if (e.RowHandle == HotTrackRow)
                e.Appearance.BackColor = Color.CornflowerBlue;
        }
        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e) {
        }
        #endregion

 
        #endregion

        #region Métodos de Impressão


        /// <summary>
        /// Dispatches to the print preview of the selected tab's main view, in the same way as the
        /// other buttons.
        /// </summary>
        private void simpleButton1_Click(object sender, EventArgs e) {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex) {
                ShowGridPreview(GvMargemContrib);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio1.TabIndex) {
                ShowGridPreview(gridView2);
            } else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex) {
                ShowGridPreview(gridView4);
            }
        }

        /// <summary>
        /// The preview is built from the grid control, which prints the view currently shown in
        /// that control.
        /// </summary>
        private void ShowGridPreview(GridView gridView) {
            if (!gridView.GridControl.IsPrintingAvailable) {
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }

            // The RTF header and footer are cleared so only the link's own page header and footer
            // below are printed.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;

            // Page Number
            string pagina = "Pág. [Page # of Pages #]";

            //right footer
            string footerR = string.Empty;

            string center = "© fornecedor.example";

            string left = string.Empty;
            string titulo = this.Text;
            string user = "Data: [Date Printed]";

            // A4 landscape with 50-unit margins; System.Drawing.Printing.Margins measures these in
            // hundredths of an inch, so each margin is half an inch.
            PrintableComponentLink pcl = new PrintableComponentLink(new PrintingSystem()) {
                Component = gridView.GridControl,
                PaperKind = System.Drawing.Printing.PaperKind.A4,
                Landscape = true,
                Margins = new System.Drawing.Printing.Margins(50, 50, 50, 50),
            };

            // Add a page header

            PageHeaderFooter phf = pcl.PageHeaderFooter as PageHeaderFooter;

            phf.Header.Font = new Font("Tahoma", 8);
            // The three strings fill the left, centre and right slots: left blank, the form title
            // in the centre, and the print date on the right.
            phf.Header.Content.AddRange(new string[] { left, titulo, user });
            phf.Header.LineAlignment = BrickAlignment.Near;
            phf.Footer.Font = new Font("Tahoma", 8);
            // The page number goes to the left slot, the centre is blank, and the fixed text goes
            // to the right.
            phf.Footer.Content.AddRange(new string[] { pagina, footerR, center });
            phf.Footer.LineAlignment = BrickAlignment.Near;
            // The ribbon preview takes the grid's look and feel so it matches the form's skin.
            pcl.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }

        private void GdMargemContrib_Click(object sender, EventArgs e) {

        }
        #endregion

    }
}
