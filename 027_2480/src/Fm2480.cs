/*
 * Drives a report form. On load it reads the session, user, company and branch from the command
 * line, points both SQL data sources at one Oracle connection and fills the filter lookups.
 * Pressing the query button copies each filter control into the parameters of QryMargemContrib and
 * fills DsGrid, which feeds the grid. Collapse, expand, Excel export and print preview act on
 * GvMargemContrib only when the selected tab passes the same index check. The mouse handler
 * records the hovered row handle in HotTrackRow, and the row style handler paints that row, so the
 * two share that state.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using ClasseBelvebex;
using Belvebex;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.DataAccess.ConnectionParameters;
using System.Data.OleDb;
using DevExpress.XtraSplashScreen;
using DevExpress.Data;

namespace _2480
{
    public partial class Fm2480 : Form
    {
        #region "Váriaveis"
        /// <summary>
        /// Company, branch and user codes sent to the queries; Load replaces all three once the
        /// required arguments are present.
        /// </summary>
        Int32 _empresa = 1;
        Int32 _filial;
        Int32 _usuario = 25;

        /* Variáveis de Ambiente ... */
        public String sessaoAmbiente = "BELVEBEX Testes";
        /// <summary>
        /// Filled from the -u, -e, -f and -p arguments; the three empty ones must be set, or Load
        /// stops early.
        /// </summary>
        public String usuarioAmbiente = "";
        public String empresaAmbiente = "";
        public String filialAmbiente = "";
        public String programaAmbiente = "23";
        String Sessao;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        #endregion

        public Fm2480()
        {
            InitializeComponent();

            // With a single page the tab strip is hidden, so the report looks like a plain grid.
            if (tcRelatorio.TabPages.Count <= 1)
            {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }

            //Para gerar um intervalo de data de acordo com o mês atual
            DateTime data = DateTime.Today;//Recupera a data corrente
            // Example: on any day of a 30-day month, DaysInMonth gives 30, so the range runs from
            // day 1 to day 30, both at midnight.
            int ultimoDiaMes = DateTime.DaysInMonth(data.Year, data.Month);
            DateTime primeiroDiaDoMes = new DateTime(data.Year, data.Month, 1);
            DateTime ultimoDiaDoMes = new DateTime(data.Year, data.Month, ultimoDiaMes);

            EdDataIni.DateTime = primeiroDiaDoMes;
            EdDataFim.DateTime = ultimoDiaDoMes;

        }
        private void Fm2480_Load(object sender, EventArgs e)
        {


            // The first element is the program path; like every element, it is tested for a
            // two-character prefix.
            String[] Args = Environment.GetCommandLineArgs();

            try
            {
                // Each argument is a flag and its value joined together, e.g. "-e1" sets
                // empresaAmbiente to "1". An element shorter than two characters makes Substring
                // throw; the empty catch then ends the loop, so later arguments are not read. A
                // repeated flag overwrites the earlier value.
                for (int i = 0; i < Args.Length; i++)
                {
                    if (Args[i].Substring(0, 2) == "-s")
                        sessaoAmbiente = Args[i].Substring(2, Args[i].Length - 2);
                    else if (Args[i].Substring(0, 2) == "-u")
                        usuarioAmbiente = Args[i].Substring(2, Args[i].Length - 2);
                    else if (Args[i].Substring(0, 2) == "-e")
                        empresaAmbiente = Args[i].Substring(2, Args[i].Length - 2);
                    else if (Args[i].Substring(0, 2) == "-f")
                        filialAmbiente = Args[i].Substring(2, Args[i].Length - 2);
                    else if (Args[i].Substring(0, 2) == "-p")
                        programaAmbiente = Args[i].Substring(2, Args[i].Length - 2);
                }
            }
            catch { }

            // sessaoAmbiente already has a default, so in practice -u, -e and -f decide this test.
            // Returning here leaves both data sources without connection parameters and unfilled.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Vexora não está ativo!");
                return;
            }

            // Convert.ToInt32 throws FormatException for non-numeric text, and nothing here
            // catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            // These values are set after the command line is read, so the connection gets the
            // parsed arguments.
            BelvebexConecta.Default.Sessao = sessaoAmbiente;
            BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            BelvebexConecta.Default.CodigoEmpresa = _empresa;
            BelvebexConecta.Default.CodigoFilial = _filial;


            /* Atribuir aos controles ... */
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            string consultaTitulo;
            string title;

            // The integer codes are concatenated into the SQL text. The returned string is
            // appended to the window title, which later becomes the centre of the print header.
            consultaTitulo = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN " +
                                "  from sist_empresa e, sist_usuario u" +
                                " where e.empresa = " + _empresa +
                                "   and e.filial = " + _filial +
                                "   and u.CODIGO = " + _usuario;

            title = Classe.DBRetornaValor(consultaTitulo);

            this.Text += title;

            /* Conexão do DevExpress ... */
            string conexaoXPO = Classe.ConexaoString();

            // One parameters object is shared by both data sources; the XpoProvider prefix selects
            // DevExpress's Oracle provider for the connection string.
            CustomStringConnectionParameters argp = new CustomStringConnectionParameters();
            argp.ConnectionString = "XpoProvider=Oracle;" + conexaoXPO;

            DsFiltro.ConnectionParameters = argp;
            DsGrid.ConnectionParameters = argp;

            // Only the lookup queries run now; DsGrid stays empty until the query button fills it.
            DsFiltro.Fill();
        }
        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            // Compares the selected page position with the TabIndex property of tbRelatorio; the
            // grid action runs only when the two numbers match.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                EncolherGrid(GvMargemContrib);
            }
        }
        private void EncolherGrid(GridView grid)
        {
            // This has a visible effect only when columns are grouped. The designer sorts by
            // service type but defines no grouping, so any groups come from the user.
            grid.CollapseAllGroups();
        }

        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ExpandGrid(GvMargemContrib);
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
                GeraExcel(GvMargemContrib, tbRelatorio.Text);
            }

        }

        private void GeraExcel(GridView grid, string fileName)
        {
            try
            {
                // The tab caption is offered as the default file name, and the filter limits the
                // dialog to .xlsx.
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";

                // Cancelling the dialog skips both the export and the success message.
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    grid.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch
            {
                // Any exception from the dialog or the export lands here, so this permission
                // message appears whatever the real cause.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }
        private void BtConsulta_Click(object sender, EventArgs e)
        {
            // The warning appears when either date field is empty. The query runs only when both
            // are filled.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
                {
                    // Each parameter is found by name in the query's collection, so these names
                    // must match those declared in the designer.
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CTE_INICIAL").Value = edCteinicial.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CTE_FINAL").Value = edCtefinal.EditValue;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_EMPRESA").Value = _empresa;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_FILIAL").Value = _filial;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CIDADE_ORIGEM").Value = Convert.ToDecimal(CbCidadeOrigem.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_CIDADE_DESTINO").Value = Convert.ToDecimal(CbCidadeDestino.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_TIPO_FRETAMENTO").Value = Convert.ToDecimal(CbTipoFretamento.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_STATUS").Value = Convert.ToString(CbStatus.EditValue);
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.SqlQuery)this.DsGrid.Queries["QryMargemContrib"]).Parameters, "P_TIPO_VIAGEM").Value = Convert.ToDecimal(CbTipoViagem.EditValue);

                }
                // If the tab check failed, Fill still runs with whatever values the parameters
                // already held.
                try
                {
                    SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
                // This runs after the catch, so the wait form closes whether Fill succeeded or
                // threw.
                SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);

            }
        }

        /// <summary>
        /// Int32.MinValue marks that no row is hovered.
        /// </summary>
        int hotTrackRow = Int32.MinValue;
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                // Skipping equal values stops mouse moves within one row from repainting it again.
                // Refreshing both the old and the new row makes RowCellStyle drop the highlight
                // from the row left and add it to the row entered.
                if (hotTrackRow != value)
                {
                    int oldRow = hotTrackRow;
                    hotTrackRow = value;
                    GvMargemContrib.RefreshRow(oldRow);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            GridView view = sender as GridView;
            DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo hitInfo = view.CalcHitInfo(new Point(e.X, e.Y));
            // Only row cells count; moving the pointer over headers, the footer or empty space
            // clears the highlight.
            if (hitInfo.InRowCell)
            {
                HotTrackRow = hitInfo.RowHandle;
            }
            else
            {
                HotTrackRow = Int32.MinValue;
            }
        }
        private void GvMargemContrib_RowCellStyle(object sender, DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs e)
        {
            // Overrides the even/odd row background set in the designer for every cell of the
            // hovered row.
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;
            }
        }

        /// <summary>
        /// Subscribed in the designer; leaving e.Handled unset keeps the default footer drawing.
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
        private void ShowGridPreview(GridView gridView)
        {
            // Without the printing library the preview cannot be built, so the user is told and
            // nothing else runs.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }
            // Clearing the RTF header and footer leaves the PageHeaderFooter set below as the only
            // page header and footer.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;
            // The bracketed texts are placeholders that the printing system replaces with page
            // numbers and the print date. Each Content array is ordered left, centre, right.
            string footerLeft = "Pág. [Page # of Pages #]";
            string footerCenter = string.Empty;
            string footerRight = "© vexora.example";
            string headerLeft = string.Empty;
            string headerCenter = this.Text;
            string headerRight = "Data: [Date Printed]";

            // A new PrintingSystem is created per call, so each preview starts without earlier
            // settings. Margins are in hundredths of an inch, giving half an inch on each side of
            // an A4 landscape page.
            DevExpress.XtraPrinting.PrintableComponentLink pcl = new DevExpress.XtraPrinting.PrintableComponentLink(new DevExpress.XtraPrinting.PrintingSystem());
            pcl.PaperKind = System.Drawing.Printing.PaperKind.A4;
            pcl.Landscape = true;
            pcl.Margins = new System.Drawing.Printing.Margins(50, 50, 50, 50);

            pcl.Component = gridView.GridControl;
            // The cast exposes Header and Footer; the preview then opens with the grid's
            // LookAndFeel.
            DevExpress.XtraPrinting.PageHeaderFooter phf = pcl.PageHeaderFooter as DevExpress.XtraPrinting.PageHeaderFooter;
            phf.Header.Font = new Font("Tahoma", 8);
            phf.Header.Content.AddRange(new string[] { headerLeft, headerCenter, headerRight });
            phf.Header.LineAlignment = DevExpress.XtraPrinting.BrickAlignment.Near;
            phf.Footer.Font = new Font("Tahoma", 8);
            phf.Footer.Content.AddRange(new string[] { footerLeft, footerCenter, footerRight });
            phf.Footer.LineAlignment = DevExpress.XtraPrinting.BrickAlignment.Near;
            pcl.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }

        private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }

        private void labelControl8_Click(object sender, EventArgs e)
        {

        }


    }
}
