/*
 * A WinForms screen that filters service-order rows and shows them in a grouped grid. The
 * constructor fills the date range with the current month. Load reads session, user, company and
 * branch from the command line, builds the Oracle connection shared by the lookup source DsFiltro
 * and the grid source DsGrid, and fills the lookups. The Consultar button copies each filter into
 * a QryRelatorio parameter and fills DsGrid. The other buttons collapse, expand, export or print
 * that grid, and mouse moves recolor the row under the pointer.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraGrid.Columns;
using ClasseBelvebex;
using DevExpress.XtraPrinting;
using System.Drawing.Printing;
using DevExpress.XtraGrid.Views.Base;



namespace _2417
{
    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// The starting values of _empresa and _usuario, and the zero of _filial, are what Load
        /// pushes into the connection defaults before the command line is read; after a successful
        /// parse they are replaced.
        /// </summary>
        private int _empresa = 999;
        private int _filial;
        private int _usuario = 25;
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "0";
        /// <summary>
        /// Gives the database helpers used in Load: the single-value query for the title and the
        /// connection string.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private string Sessao;
        // Variável usada para tracking qual linha o mouse passou por cima
        private int hotTrackRow = Int32.MinValue;
        

        /// <summary>
        /// Shows the report page and sets the date range so a first query can run without typing
        /// dates.
        /// </summary>
        public FmRelatorio()
        {
            InitializeComponent();
            // With only one tab page the tab strip is hidden.
            if (tcRelatorio.TabPages.Count <= 1) tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            DateTime dataAtual = System.DateTime.Today;
            // DaysInMonth gives the last day of the current month, e.g. 29 in February of a leap
            // year, so the range runs from the 1st to the 29th.
            int ultimoDiaMes = DateTime.DaysInMonth(dataAtual.Year, dataAtual.Month);
            DateTime primeiroDiaMes = new DateTime(dataAtual.Year, dataAtual.Month, 1);
            DateTime ultimoDiaMesDT = new DateTime(dataAtual.Year, dataAtual.Month, ultimoDiaMes);
            EdDataIni.DateTime = primeiroDiaMes;
            EdDataFim.DateTime = ultimoDiaMesDT;
        }

        /// <summary>
        /// Runs in this order: set connection defaults, parse arguments, check them, convert to
        /// numbers, set the title, share one connection with both data sources, set P_EMPRESA, then
        /// fill the lookups.
        /// </summary>
        private void Fm2333_Load(object sender, EventArgs e)
        {
            // These four assignments use the field values as they are before the arguments below
            // are parsed.
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;
            string[] args;
            args = Environment.GetCommandLineArgs();
            try
            {
                // Every argument is checked, args[0] included. An argument shorter than two
                // characters makes Substring throw, and the empty catch then ends the whole loop,
                // so later arguments are not read.
                for (int cont = 0; cont < args.Length; cont++)
                {
                    if (args[cont].Substring(0, 2) == "-s")
                    {
                        // The text after the two-character switch is kept, e.g. "-e3" gives "3".
                        sessaoAmbiente = args[cont].Substring(2, (args[cont].Length - 2));
                    }
                    else if (args[cont].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = args[cont].Substring(2, (args[cont].Length - 2));
                    }
                    else if (args[cont].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = args[cont].Substring(2, (args[cont].Length - 2));
                    }
                    else if (args[cont].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = args[cont].Substring(2, (args[cont].Length - 2));
                    }
                    else if (args[cont].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = args[cont].Substring(2, (args[cont].Length - 2));
                    }
                }
            }
            catch
            {
            }
            // Because sessaoAmbiente starts non-empty, in practice this stops the form when -u, -e
            // or -f is missing or empty; the lookups are then never filled.
            if ((sessaoAmbiente.Length < 1) || (usuarioAmbiente.Length < 1) || (empresaAmbiente.Length < 1) || (filialAmbiente.Length < 1))
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }
            // A non-numeric value throws here, outside the try above.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;
            String sSql;
            // Fetches one text with the company's trade name and the user's login; it is appended
            // to the window title, which the print preview later uses as its header.
            sSql = ("select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   from sist_empresa e, sist_usuario u " +
                   " where e.empresa = " + _empresa + "   and e.filial = " + _filial + "   and u.CODIGO = " + _usuario);
            string osXaba = Classe.DBRetornaValor(sSql);
            Text += osXaba;
            String ConnectionString = Classe.ConexaoString();
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters parametros2 = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
            // The provider prefix tells the DevExpress data access layer to treat the connection
            // string as Oracle.
            parametros2.ConnectionString = "XpoProvider=Oracle;" + ConnectionString;
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters osParametros = parametros2;
            // DsFiltro and DsGrid receive the same parameters object, so both run on one
            // connection setup.
            DsFiltro.ConnectionParameters = osParametros;
            DsGrid.ConnectionParameters = osParametros;
            // Parametros
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsFiltro.Queries["QryProduto"]).Parameters, "P_EMPRESA").Value = _empresa;
            // QryProduto and QryFilialEsc both take P_EMPRESA, so it is set on each before Fill,
            // which runs every query in DsFiltro.
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsFiltro.Queries["QryFilialEsc"]).Parameters, "P_EMPRESA").Value = _empresa;
            // Atualiza datasource
            DsFiltro.Fill();
        }

        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            // Every button handler uses this guard: it acts only when the selected page index
            // equals tbRelatorio's TabIndex.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                this.EncolherGrid(GvMargemContrib);
            }
        }

        // Encolhe Grid
        private void EncolherGrid(GridView grid)
        {
            grid.CollapseAllGroups();
        }

        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                this.ExpandGrid(GvMargemContrib);
            }
        }


        private void ExpandGrid(GridView grid)
        {
            grid.ExpandAllGroups();
        }

        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                this.GeraExcel(GvMargemContrib, tbRelatorio.Text);
            }
        }

        // Gera arquivo Excel do grid
        private void GeraExcel(GridView grid, string fileName)
        {
            try
            {
                // The default file name is the tab caption, and the filter allows only .xlsx.
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                // Cancelling the dialog exports nothing and shows no message.
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    grid.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch
            {
                // Every exception, whatever its cause, ends up with this one permission message.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }

        private void BtConsulta_Click(object sender, EventArgs e)
        { 
            
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                // Parametros
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilialEsc.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                // Pedido and OS pass the text editors' raw EditValue unconverted, unlike the
                // lookups.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_PEDIDO").Value = TxtPedido.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_SITUACAO").Value = Convert.ToDecimal(CbSituacao.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_TIPO").Value = Convert.ToDecimal(CbTipo.EditValue);
            }
            // The query runs when both date boxes have text.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
                {
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                }
                try
                {
                    // The wait form is closed after the try/catch, so it closes both after a good
                    // fill and after an error shown in the message box.
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    // Atualiza datasource
                    DsGrid.Fill();
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Int32.MinValue marks no hot row. Setting a new value refreshes both the old and the new
        /// row, so RowCellStyle runs again and the old row loses its color.
        /// </summary>
        private int HotTrackRow
        {
            get
            {
                return this.hotTrackRow;
            }
            set
            {
                if (this.hotTrackRow != value)
                {
                    int oldValue = this.hotTrackRow;
                    this.hotTrackRow = value;
                    // Refreshing the old handle is what clears the color left on the previous row.
                    this.GvMargemContrib.RefreshRow(oldValue);
                    this.GvMargemContrib.RefreshRow(this.hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            GridView view = sender as GridView;
            // Hit testing turns the pointer position into a row handle; anywhere that is not a row
            // cell, such as headers, footers or empty area, clears the hot row.
            GridHitInfo hitInfo = view.CalcHitInfo(new Point(e.X, e.Y));
            if (hitInfo.InRowCell)
            {
                HotTrackRow = hitInfo.RowHandle;
            }
            else
            {
                HotTrackRow = Int32.MinValue;
            }
        }

        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            // Painted after the view's even and odd row colors, so the hot row shows
            // CornflowerBlue over them.
            if (e.RowHandle == this.HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;
            }
        }

        /// <summary>
        /// Subscribed to the view's footer drawing event; its body is empty, so footers draw as the
        /// grid view is set up.
        /// </summary>
        private void GvMargemContrib_CustomDrawFooterCell(object sender, DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs e)
        {
            
        }

        private void simpleButton1_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                this.ShowGridPreview(GvMargemContrib);
            }
        }

        private void ShowGridPreview(GridView gridView)
        {
            // Without the printing library the method stops after the message and nothing is
            // printed.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }
            // Emptying the RTF header and footer lets the PageHeaderFooter set below show.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;
            // The bracketed text is a placeholder that the printing system fills with the print
            // date; the page placeholder below is filled with page numbers the same way.
            string rightHeader = "Data: [Date Printed]";
            string leftHeader = string.Empty;
            string leftFooter = "Pág. [Page # of Pages #]";
            string centerFooter = string.Empty;
            string rightFooter = "© belvebex.example";
            PrintingSystem printing = new PrintingSystem();
            PrintableComponentLink link1 = new PrintableComponentLink(printing);
            link1.PaperKind = PaperKind.A4;
            link1.Landscape = true;
            // System.Drawing.Printing margins are in hundredths of an inch, so each side gets half
            // an inch on an A4 landscape page.
            link1.Margins = new System.Drawing.Printing.Margins(50, 50, 50, 50);
            link1.Component = gridView.GridControl;
            PageHeaderFooter phf = link1.PageHeaderFooter as PageHeaderFooter;
            phf.Header.Font = new Font("Tahoma", 8.0f);
            // Header and footer arrays are in left, center, right order; the center header is the
            // window title, which includes the text added in Load.
            phf.Header.Content.AddRange(new string[] { leftHeader, this.Text, rightHeader });
            phf.Header.LineAlignment = BrickAlignment.Near;
            phf.Footer.Font = new Font("Tahoma", 8.0f);
            phf.Footer.Content.AddRange(new string[] { leftFooter, centerFooter, rightFooter });
            phf.Footer.LineAlignment = BrickAlignment.Near;
            // The ribbon preview uses the grid's look and feel and lets the user print or export
            // from there.
            link1.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }

        private void CbNota_EditValueChanged(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Subscribed to the grid's Click event; with an empty body a click on the grid does
        /// nothing extra.
        /// </summary>
        private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }

        private void gridControl1_Click(object sender, EventArgs e)
        {

        }

        private void labelControl10_Click(object sender, EventArgs e)
        {

        }
    }
}
