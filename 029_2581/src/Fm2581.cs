/*
 * Runs a stock-turnover report form whose grid is fed by the QryMargemContrib query. The
 * constructor preloads a wide date range, and Load reads session, user, company and branch from
 * command-line switches. Load then points both SQL data sources at one Oracle connection string
 * obtained from Classe and fills the product and family lookup lists. Consultar copies the dates,
 * lookups, margin, company and branch into the query parameters and refills the grid. The other
 * buttons export the grid to xlsx, open a landscape A4 print preview, or collapse and expand its
 * groups, while mouse tracking highlights the row under the pointer.
 */
using System;
using System.Windows.Forms;

namespace _2581
{
    public partial class Fm2581 : Form
    {
        /// <summary>
        /// Defaults used until Load replaces them from the command line; Load pushes them into
        /// BelvebexConecta before the arguments are parsed, so that first push always carries these
        /// values.
        /// </summary>
        private int _empresa = 1, _filial, _usuario = 25;

        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "23";
        /// <summary>
        /// Shared helper that Load uses for the session, the title lookup query and the database
        /// connection string.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private string Sessao;


        public Fm2581()
        {
            InitializeComponent();

            // With the single page built by the designer, the tab header is hidden.
            if (tcRelatorio.TabPages.Count <= 1)
            {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }

            // End date is the last day of the current month, e.g. a 30-day month gives day 30; the
            // start date is set far back so the whole history is included by default.
            DateTime FM = DateTime.Today;
            int DiasMes = DateTime.DaysInMonth(FM.Year, FM.Month);
            DateTime DtFim = new DateTime(FM.Year, FM.Month, DiasMes);
            DateTime DtIni = new DateTime(1900, 01, 01);

            EdDataIni.DateTime = DtIni;
            EdDataFim.DateTime = DtFim;
        }

        private void Fm2581_Load(object sender, EventArgs e)
        {
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            // Switches are matched on their first two characters, e.g. "-e3" sets empresaAmbiente
            // to "3" and "-uABC" sets usuarioAmbiente to "ABC"; a later switch of the same kind
            // overwrites an earlier one.
            string[] CommandLineArgs = Environment.GetCommandLineArgs();

            // Any exception while reading the arguments is swallowed, so values read before it are
            // kept and the check below decides whether loading continues.
            try
            {
                for (int i = 0; i < CommandLineArgs.Length; i++)
                {
                    if (CommandLineArgs[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                }
            }
            catch
            {

            }

            // A message is shown here and the rest of the load is skipped.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

            // These conversions throw when the switches carry non-numeric text, since nothing here
            // catches that.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            // The company, branch and user codes are concatenated into the SQL text, and the
            // single value returned is appended to the window title, which the print preview later
            // uses as its header.
            string _UsrFlSQL = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   from sist_empresa e, sist_usuario u  " +
                                    "where e.empresa = " + _empresa + "   and e.filial = " + _filial + "   and u.CODIGO = " + _usuario + "";
            String _UsrFL = Classe.DBRetornaValor(_UsrFlSQL);
            this.Text += _UsrFL;

            {
                string P_CONEXAO = Classe.ConexaoString();

                // One parameters object is shared by both data sources, replacing the design-time
                // connections, with the Oracle provider prefix added to the string from Classe.
                DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters customStringConnectionParameters1 = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
                customStringConnectionParameters1.ConnectionString = "XpoProvider=Oracle;" + P_CONEXAO;
                DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters oraclePostgreParametros = customStringConnectionParameters1;

                DsFiltro.ConnectionParameters = oraclePostgreParametros;
                DsGrid.ConnectionParameters = oraclePostgreParametros;

                // The family query needs the company before Fill; its SQL also adds a row with
                // code -1 labelled for all families.
                DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQueryFamilia = (DevExpress.DataAccess.Sql.CustomSqlQuery)DsFiltro.Queries["QryFamilia"];
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(customSqlQueryFamilia.Parameters, "P_EMPRESA").Value = _empresa;

                DsFiltro.Fill();
            }

        }

        /// <summary>
        /// Acts only when the selected page index equals tbRelatorio.TabIndex; the Excel, print and
        /// query handlers use the same gate.
        /// </summary>
        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                EncolherGrid(GvMargemContrib);
            }
        }

        private void EncolherGrid(DevExpress.XtraGrid.Views.Grid.GridView grid)
        {
            grid.CollapseAllGroups();
        }

        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ExpandGrid(GvMargemContrib);
            }
        }

        private void ExpandGrid(DevExpress.XtraGrid.Views.Grid.GridView grid)
        {
            grid.ExpandAllGroups();
        }

        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                GeraExcel(GvMargemContrib, tbRelatorio.Text);
            }
        }

        /// <summary>
        /// The file name is pre-filled with the tab caption and only .xlsx is offered; any
        /// exception during the dialog or export shows the folder-permission message.
        /// </summary>
        private void GeraExcel(DevExpress.XtraGrid.Views.Grid.GridView grid, string fileName)
        {
            try
            {
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";

                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    grid.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// The query parameters are only refreshed when the tab gate passes, but DsGrid.Fill runs
        /// whenever both dates have text, so otherwise the previous parameter values are reused.
        /// </summary>
        private void BtConsulta_Click(object sender, EventArgs e)
        {
            // The query runs when both date editors have text.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
                {
                    DevExpress.DataAccess.Sql.CustomSqlQuery MargemContrib = (DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"];
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    // Convert.ToString turns a null lookup value into an empty string; the
                    // designer defaults both lookups to -1.
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_FILIAL").Value = _filial;
                    // The margin is passed as the editor's raw text.
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(MargemContrib.Parameters, "P_MARGEM").Value = edMargem.Text;

                }

                try
                {
                    // The wait form is closed after the try/catch, so it disappears whether Fill
                    // succeeds or shows its error message.
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();

                }
                catch (Exception e1)
                {
                    MessageBox.Show(e1.Message);
                }
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Handle of the grid row under the mouse; int.MinValue means no row is tracked.
        /// </summary>
        private int hotTrackRow = int.MinValue;

        private int HotTrackRow
        {
            get
            {
                return hotTrackRow;
            }
            set
            {
                // Only a change repaints, and both the old and new rows are refreshed so
                // RowCellStyle removes the highlight from one and applies it to the other.
                if (hotTrackRow != value)
                {
                    int prevHotTrackRow = hotTrackRow;
                    hotTrackRow = value;
                    GvMargemContrib.RefreshRow(prevHotTrackRow);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            DevExpress.XtraGrid.Views.Grid.GridView view = sender as DevExpress.XtraGrid.Views.Grid.GridView;
            // Hit testing uses view-relative coordinates from the event; pointer positions over
            // headers, footers or empty space clear the tracked row.
            DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo hi = view.CalcHitInfo(new System.Drawing.Point(e.X, e.Y));
            if (hi.InRowCell)
            {
                HotTrackRow = hi.RowHandle;
            }
            else
            {
                HotTrackRow = int.MinValue;
            }
        }

        /// <summary>
        /// Called per cell while painting; every cell of the tracked row gets the highlight colour,
        /// overriding the even and odd row colours set in the designer.
        /// </summary>
        private void GvMargemContrib_RowCellStyle(object sender, DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs e)
        {
            if (e.RowHandle == HotTrackRow)
            {

                e.Appearance.BackColor = System.Drawing.Color.CornflowerBlue;
            }
        }

        /// <summary>
        /// Empty handler, so footer cells keep the grid's default drawing.
        /// </summary>
        private void GvMargemContrib_CustomDrawFooterCell(object sender, DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs e)
        {
        }

        private void qryClienteBindingSource_CurrentChanged(object sender, EventArgs e)
        {

        }

        private void gridControl2_Click(object sender, EventArgs e)
        {

        }

        private void labelControl10_Click(object sender, EventArgs e)
        {

        }

        private void simpleButton1_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ShowGridPreview(GvMargemContrib);
            }
        }

        /// <summary>
        /// Builds a new printing system on each call and previews the grid's whole GridControl
        /// rather than only the passed view.
        /// </summary>
        private void ShowGridPreview(DevExpress.XtraGrid.Views.Grid.GridView gridView)
        {
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }

            // Clearing the RTF header and footer leaves the PageHeaderFooter set up below as the
            // only page header and footer content.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;

            // Bracketed text such as [Page # of Pages #] and [Date Printed] is a DevExpress
            // placeholder filled in when the pages are generated.
            string footerPageText = "Pág. [Page # of Pages #]";
            string footerLeftText = string.Empty;
            string footerRightText = "© belvebex.example";

            string headerLeftText = string.Empty;
            string headerCenterText = this.Text;
            string headerRightText = "Data: [Date Printed]";

            DevExpress.XtraPrinting.PrintableComponentLink pcLink = new DevExpress.XtraPrinting.PrintableComponentLink(new DevExpress.XtraPrinting.PrintingSystem());
            pcLink.PaperKind = System.Drawing.Printing.PaperKind.A4; //Papel A4
            pcLink.Landscape = true; //Paisagem
            // Margins are in hundredths of an inch on every side.
            pcLink.Margins = new System.Drawing.Printing.Margins(50, 50, 50, 50);
            pcLink.Component = (gridView.GridControl);
            DevExpress.XtraPrinting.PageHeaderFooter phFooter = pcLink.PageHeaderFooter as DevExpress.XtraPrinting.PageHeaderFooter;

            phFooter.Header.Font = new System.Drawing.Font("Tahoma", 8F);
            // Content slots are left, centre and right, so the header centres the window title
            // with company and user appended in Load.
            phFooter.Header.Content.AddRange(new string[] { headerLeftText, headerCenterText, headerRightText });
            phFooter.Header.LineAlignment = DevExpress.XtraPrinting.BrickAlignment.Near;

            phFooter.Footer.Font = new System.Drawing.Font("Tahoma", 8F);
            phFooter.Footer.Content.AddRange(new string[] { footerPageText, footerLeftText, footerRightText });
            phFooter.Footer.LineAlignment = DevExpress.XtraPrinting.BrickAlignment.Near;

            pcLink.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }

        private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }

        private void labelControl8_Click(object sender, EventArgs e)
        {

        }
    }
}
