/*
 * Runs a report screen over two DevExpress SQL data sources that share one Oracle connection. Load
 * reads session, user, company and branch from command-line switches, builds that connection,
 * appends a company/user caption and fills only the filter lookups. Consultar copies the filter
 * editors and the stored company and branch into the parameters of the query bound to the selected
 * tab's grid, then fills the grid source behind a wait form. The other buttons act only on the
 * selected tab's main view: they collapse or expand its groups, export it to xlsx, or open a print
 * preview. Load must reach the end before Consultar can return rows.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ClasseBelvebex;
using Belvebex;
using System.Windows.Forms;
using DevExpress.XtraSplashScreen;
using System.Drawing.Printing;
using DevExpress.LookAndFeel;
using DevExpress.XtraPrinting;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.DataAccess.Sql;
using System.Drawing;

namespace _2520
{
    public partial class Fm2520 : Form
    {

        /// <summary>
        /// Starts at int.MinValue, meaning no row is under the pointer; it cannot be 0 or -1
        /// because DevExpress uses negative handles for group rows.
        /// </summary>
        private int hotTrackRow = int.MinValue;
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                // Stores only on change and triggers nothing else, so repeated assignments of the
                // same handle do nothing.
                if (hotTrackRow != value)
                {
                    hotTrackRow = value;
                }
            }
        }

        /// <summary>
        /// Load pushes these into BelvebexConecta before reading the arguments, so that step uses
        /// branch 0, company 1 and user 25; the parsed arguments replace them afterwards.
        /// </summary>
        int _filial;
        int _empresa = 1;
        int _usuario = 25;
        public string sessaoAmbiente = "BELVEBEX Testes";
        /// <summary>
        /// Stay empty unless -u, -e and -f are passed, in which case Load stops at its guard.
        /// </summary>
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "23";
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        string Sessao;

        public Fm2520()
        {
            InitializeComponent();

            // The designer adds two pages, so the header is hidden only if pages are removed down
            // to one.
            if (tcRelatorio.TabPages.Count <= 1)
            {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }

            //Data Emissão
            DateTime dt = DateTime.Today;

            // For a 30-day month, totalDays is 30, so the range runs from day 1 to day 30 of the
            // current month.
            int totalDays = DateTime.DaysInMonth(dt.Year, dt.Month);
            DateTime dtFirstDayOfMonth = new DateTime(dt.Year, dt.Month, 1);
            DateTime dtLastDayOfMonth = new DateTime(dt.Year, dt.Month, totalDays);

            EdDataIni.DateTime = dtFirstDayOfMonth;
            EdDataFim.DateTime = dtLastDayOfMonth;

            // The closing-date range starts as the same month as the issue range; EdDataFim is
            // copied so both end on the same last day.
            EdDataEncIni.DateTime = dtFirstDayOfMonth;
            EdDataEncFim.DateTime = EdDataFim.DateTime;
        }

        #region [Abre ambiente BELVEBEX ERP]
       

        private void Fm2333_Load(object sender, EventArgs e)
        {

            // Abre conexão com banco de dados
            BelvebexConecta.Default.Sessao = sessaoAmbiente;
            // Runs before the command line is read, so the connection defaults come from the field
            // initialisers, not from the arguments.
            BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            BelvebexConecta.Default.CodigoEmpresa = _empresa;
            BelvebexConecta.Default.CodigoFilial = _filial;

            // Capturando pârametros passados
            string[] args = Environment.GetCommandLineArgs();
            try
            {
                // Lê os parâmetros passados para o ambiente
                for (int i = 0; i < args.Length; i++)
                {
                    // Each switch is its first two characters, and the value is everything after
                    // them, so "-e3" gives "3". args[0] is the executable path and matches no
                    // switch. An argument shorter than two characters makes Substring throw; the
                    // empty catch then ends the scan, so later arguments are never read.
                    if (args[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                }
            }
            catch
            {
            }

            // If any required switch was absent, the method returns before the connection is set,
            // so the lookups stay empty and Consultar has no usable connection.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

            // Convert.ToInt32 throws FormatException on a non-numeric value, and nothing here
            // catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            // Returns a single text made of the company's trade name and the user's login, which
            // is appended to the window caption; ShowGridPreview later prints that caption as its
            // page header.
            string SQLEmpresa = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   " +
                                " from sist_empresa e, sist_usuario u " +
                                " where e.empresa = " + this._empresa +
                                "   and e.filial = " + this._filial +
                                "   and u.CODIGO = " + this._usuario;
            string Empresa = Classe.DBRetornaValor(SQLEmpresa);
            this.Text += Empresa;

            string connectionString = Classe.ConexaoString();
            // The same parameter object is given to both data sources, so the filter lookups and
            // the report grids use one connection string with the Oracle provider prefix.
            var param = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters { ConnectionString = "XpoProvider=Oracle;" + connectionString };

            DsFiltro.ConnectionParameters = param;
            DsGrid.ConnectionParameters = param;
            // Only the lookup queries run here; the grid queries run when Consultar is pressed.
            DsFiltro.Fill();
        }
        #endregion

    

        #region [Ações dos botões dos ribbons]
        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            // Compares the selected page index with each page's TabIndex; if neither matches, the
            // click does nothing.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                EncolherGrid(this.gridView2);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                EncolherGrid(this.gridView4);
            }
        }

        private void EncolherGrid(GridView grid)
        {
            grid.CollapseAllGroups();            
        }

        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                ExpandGrid(this.gridView2);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                ExpandGrid(this.gridView4);
            }
        }

        private void ExpandGrid(GridView grid)
        {
            grid.ExpandAllGroups();
        }

        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                GeraExcel(this.gridView2, tbRelatorio2.Text);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                GeraExcel(this.gridView4, tbRelatorio3.Text);
            }
        }

         
        /// <summary>
        /// The tab caption becomes the default file name. Any exception, whether from the dialog or
        /// from ExportToXlsx, shows the same folder-permission message.
        /// </summary>
        private void GeraExcel(GridView grid, string fileName)
        {
            try
            {
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";

                if (saveFileDialog.ShowDialog() == DialogResult.OK)
                {
                    // Guards against an OK result that carries an empty file name.
                    if (saveFileDialog.FileName.Length > 0)
                    {
                        grid.ExportToXlsx(saveFileDialog.FileName);
                        MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }                         
        }

        private void BtConsulta_Click(object sender, EventArgs e)
        {            
            // Only the issue-date editors are checked; empty closing-date editors still pass their
            // DateTime values to the query.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
                {
                    // Each parameter is looked up by name in the query's Parameters, so renaming a
                    // parameter in the designer breaks the lookup here.
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;                    
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_TIPO").Value = CbTipo.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_FILIAL").Value = _filial;
                    // Convert.ToDecimal turns a null client into 0.
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
                {
                    // This query has no P_DATA_INI, P_DATA_FIM or P_TIPO, so the issue dates and
                    // the contract type do not filter this tab.
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_FILIAL").Value = _filial;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryFaturamentoMes"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                }

                try
                {
                    // The wait form is opened inside the try and closed after the catch, so it
                    // closes whether Fill succeeds or shows the error message.
                    SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
                SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);                
            }             
        }
        #endregion        
     
        #region [Ações dos eventos dos GridControls - Conteúdo]
   
        /// <summary>
        /// CalcHitInfo turns the pointer position into a row handle; anywhere outside a data cell
        /// resets the hot row to the int.MinValue sentinel.
        /// </summary>
        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
           

            var view = sender as GridView;
            var info = view.CalcHitInfo(new Point(e.X, e.Y));

            if (info.InRowCell)
            {
                HotTrackRow = info.RowHandle;
            }
            else
            {
                HotTrackRow = int.MinValue;
            }
        }

      
        /// <summary>
        /// Paints the hot-tracked row's cells CornflowerBlue; other rows keep the view's even, odd
        /// and selection colours.
        /// </summary>
        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;
            }
        }
        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e)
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
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                ShowGridPreview(this.gridView2);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                ShowGridPreview(this.gridView4);
            }
        }
        private void ShowGridPreview(GridView gridView)
        {
            // Printing needs the DevExpress printing library at run time; without it, a message is
            // shown and no preview is built.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }

            // The RTF header and footer are cleared so that only the PageHeaderFooter set below is
            // printed.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;

            // The bracketed tokens are printing-system placeholders that are replaced with page
            // numbers and the print date when the pages are built.
            string footerLeft = "Pág. [Page # of Pages #]";
            string footerCenter = string.Empty;
            string footerRight = "© fornecedor.example";
            string pageHeaderLeft = string.Empty;
            string pageHeaderCenter = this.Text;
            string pageHeaderRight = "Data: [Date Printed]";


            // The page is A4 landscape with 50-unit margins on every side, and it prints the whole
            // GridControl rather than only the given view.
            PrintableComponentLink link = new PrintableComponentLink(new PrintingSystem());
            link.PaperKind = PaperKind.A4;
            link.Landscape = true;
            link.Margins = new Margins(50, 50, 50, 50);
            link.Component = gridView.GridControl;

            

            // Each Content array holds the left, centre and right texts in that order.
            PageHeaderFooter phf = link.PageHeaderFooter as PageHeaderFooter;
            phf.Header.Font = new Font("Tahoma", 8F);
            phf.Header.Content.AddRange(new string[] { pageHeaderLeft, pageHeaderCenter, pageHeaderRight });
            phf.Header.LineAlignment = BrickAlignment.Near;
            phf.Footer.Font = new Font("Tahoma", 8F);
            phf.Footer.Content.AddRange(new string[] { footerLeft, footerCenter, footerRight });
            phf.Footer.LineAlignment = BrickAlignment.Near;

            // The preview uses the grid's look-and-feel, so it matches the form's skin.
            link.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }
        #endregion

        private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }

        private void qryTipoRelatorioBindingSource_CurrentChanged(object sender, EventArgs e)
        {

        }

        private void labelControl2_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Has no body; the selected type is read only when Consultar sets P_TIPO.
        /// </summary>
        private void CbTipo_EditValueChanged(object sender, EventArgs e)
        {

        }








    }
}
