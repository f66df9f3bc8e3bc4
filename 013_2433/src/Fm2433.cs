/*
 * Drives a report form that fills filter lookups from an Oracle connection and, on request, runs
 * the grid query with the chosen filters. The constructor presets the date editors to the current
 * month. The Load handler reads session, user, company and branch from command-line switches,
 * builds the connection string through Classe, fills DsFiltro at once and only attaches the
 * connection to DsGrid. The query button copies every filter into the named query parameters
 * before filling DsGrid. The other buttons collapse, expand, export or print the grid, and the
 * mouse handlers keep one hovered row highlighted through the HotTrackRow property.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraReports.Parameters;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Blending;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraSplashScreen;
using DevExpress.XtraGrid.Views.Grid;
using System.ComponentModel;
using DevExpress.XtraPrinting;
using System.Drawing.Printing;
using ClasseBelvebex;


namespace _2433
{
    public partial class Fm2433 : Form
    {
        /// <summary>
        /// Row handle of the row under the mouse; Int32.MinValue means no row is hovered.
        /// </summary>
        private int hotTrackRow = Int32.MinValue;
        private int _filial;
        private int _empresa = 1;
        /// <summary>
        /// Start values that the Load handler pushes to the connection defaults before the switches
        /// are read, then replaces from the switches.
        /// </summary>
        private int _usuario = 25;

        /// <summary>
        /// Starts non-empty, so the missing-switch check in Load never fails on the session unless
        /// "-s" is passed with nothing after it.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "23";

        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private string Sessao;

        public Fm2433()
        {
            InitializeComponent();

            // With only the one report page, the tab strip would show a single header, so it is
            // hidden.
            if (tcRelatorio.TabPages.Count <= 1)
            {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }

            //Pega o primeiro e último dia do mês corrente
            DateTime dataAtual = System.DateTime.Today;//Pega data atual
            // The month length gives the last day. For example, a 30-day month yields day 1 and
            // day 30, both at midnight.
            int diasNoMes = System.DateTime.DaysInMonth(dataAtual.Year, dataAtual.Month);//Pega quantidade de dias do mês atual
            DateTime primeiroDiadoMes = new DateTime(dataAtual.Year, dataAtual.Month, 1);//Pega primeiro dia do mês atual
            DateTime ultimoDitadoMes = new DateTime(dataAtual.Year, dataAtual.Month, diasNoMes);//Pega último dia do mês atual

            EdDataIni.DateTime = primeiroDiadoMes;
            EdDataFim.DateTime = ultimoDitadoMes;
        }

        private void Fm2333_Load(object sender, EventArgs e)
        {
            // These run before the arguments are parsed, so they get the field initial values; they
            // are set again below from the command-line ones.
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            string[] args = Environment.GetCommandLineArgs();

            try
            {
                // Index 0 holds the program path, which matches no switch. Each switch is two
                // characters with its value glued on, so "-u25" yields "25".
                for (int i = 0; i <= (args.Length - 1); i++)
                {
                    // An argument shorter than two characters makes Substring throw, and the empty
                    // catch then ends parsing silently, leaving later switches unread.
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
                        // Read but never checked or used further in this class.
                        programaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                }
            }
            catch
            {
            };

            // This warns and stops loading when a switch is missing.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                // Returning here leaves both data sources without connection parameters, so
                // DsFiltro is never filled.
                return;
            }

            // Convert.ToInt32 throws on non-numeric switch values. Nothing in this handler catches
            // that.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            Sessao = sessaoAmbiente;
            // Classe must receive the session before ConexaoString is called, since the connection
            // string is built for it.
            Classe.Sessao = Sessao;

            string g;
            g = Classe.ConexaoString();
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters parameters = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
            // The provider prefix is prepended to whatever Classe returns. The same parameters
            // object is shared by both data sources.
            parameters.ConnectionString = "XpoProvider=Oracle;" + g;

            //Datasource SELECT
            DsFiltro.ConnectionParameters = parameters;
            // Only the lookup queries run at load. The grid stays empty until BtConsulta_Click
            // fills DsGrid.
            DsFiltro.Fill();


            //Datasource SELECT
            DsGrid.ConnectionParameters = parameters;

        }

        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            // Acts only when the selected page index equals tbRelatorio.TabIndex. The expand,
            // export, query and print handlers use the same guard.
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
                // The tab caption becomes the default file name offered in the save dialog.
                GeraExcel(GvMargemContrib, tbRelatorio.Text);
            }
        }
        private void GeraExcel(DevExpress.XtraGrid.Views.Grid.GridView grid, string fileName)
        {
            try
            {
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    // Any failure, including a file that cannot be written, lands in the catch
                    // below and shows the permission message.
                    grid.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }

        private void BtConsulta_Click(object sender, EventArgs e)
        {
            // Only the editor text is checked. Clearing either date blocks the query with a
            // warning.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
                {
                    // Each line looks up a parameter of QryMargemContrib by name and overwrites
                    // its value. A renamed parameter in the query would break this.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_DATA_INICIAL").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_DATA_FINAL").Value = EdDataFim.DateTime;
                    // The text editors pass their raw EditValue, which starts as an empty string.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_SITUACAO").Value = Convert.ToDecimal(CbSituacao.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_SEGMENTO").Value = Convert.ToDecimal(CbSegmento.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_REPRESENTANTE").Value = Convert.ToDecimal(CbRepresentante.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_USUARIO").Value = Convert.ToDecimal(CbUsuario.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_REGIAO").Value = Convert.ToString(CbRegiao.EditValue); 
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa; 
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_PROPOSTA").Value = edProposta.EditValue; 
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_ESTIMATIVA").Value = edEstimativa.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_OP").Value = edOp.EditValue;
                }

                try
                {
                    SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    // Fill runs with whatever parameter values are current, even when the page
                    // guard above skipped the copy.
                    DsGrid.Fill();
                }
                catch (Exception ex)
                {
                    // Query errors are only shown, so the grid keeps its previous rows.
                    MessageBox.Show(ex.Message);
                }

                // Placed after the try/catch so the wait form closes whether Fill succeeded or
                // failed.
                SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Follow-up", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
        }



        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            GridView view = sender as GridView;
            // Converts the mouse position into grid hit information to find which row, if any, is
            // under the pointer.
            DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo hi = view.CalcHitInfo(new Point(e.X, e.Y));
            if (hi.InRowCell)
            {
                HotTrackRow = hi.RowHandle;
            }
            else
            {
                // Leaving the cells, for example over a header or an empty area, clears the hover
                // through the sentinel.
                HotTrackRow = Int32.MinValue;
            }
        }

        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            if (e.RowHandle == HotTrackRow)
            {
                // Applied per cell while the grid styles each row, so every cell of the hovered
                // row turns blue.
                e.Appearance.BackColor = Color.CornflowerBlue;
            }
        }
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                // Skipping equal values avoids repainting on every mouse move within the same row.
                if (hotTrackRow != value)
                {
                    int oldValue = hotTrackRow;
                    hotTrackRow = value;
                    // The old row is repainted so its highlight disappears, and the new row so
                    // RowCellStyle can colour it.
                    GvMargemContrib.RefreshRow(oldValue);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        /// <summary>
        /// Sets nothing on the event arguments, so footer cells, including the VALOR sum, draw in
        /// the default way.
        /// </summary>
        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e)
        {
        }

        private void simpleButton1_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ShowGridPreview(GvMargemContrib);
            }

        }


        void ShowGridPreview(DevExpress.XtraGrid.Views.Grid.GridView gridView)
        {
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                // Shown when the printing library cannot be loaded. No preview is built in that
                // case.
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }

            // Clears any RTF header or footer so that only the PageHeaderFooter set below appears.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;
            // The three strings fill the left, centre and right slots. The bracketed tokens are
            // replaced at print time by page numbers and the print date.
            string Rodape = "Pág. [Page # of Pages #]";
            string Rodape2 = string.Empty;
            string Rodape3 = "© fornecedor.example";
            string Cabecalho = string.Empty;
            string Cabecalho2 = this.Text;
            string Cabecalho3 = "Data: [Date Printed]";


            // Initialize the PrintableComponentLink.
            PrintableComponentLink printingLink = new PrintableComponentLink(new PrintingSystem());

            // Specify the control to be printed. 
            printingLink.Component = gridView.GridControl;


            // Set the paper kind.
            printingLink.PaperKind = PaperKind.A4;
            printingLink.Landscape = true;
            // System.Drawing.Printing margins are in hundredths of an inch, so 50 is half an inch
            // on each side.
            printingLink.Margins = new Margins(50, 50, 50, 50);

            // Get the header and footer data.
            PageHeaderFooter phf = printingLink.PageHeaderFooter as PageHeaderFooter;

            //Define Fonte e Formato seu cabeçalho
            phf.Header.Font = new Font("Tahoma", 8);
            // Header: empty left slot, form title in the centre, print date on the right.
            phf.Header.Content.AddRange(new string[] { Cabecalho, Cabecalho2, Cabecalho3 });
            phf.Header.LineAlignment = BrickAlignment.Near;

            //Define Fonte e Formato do rodapé
            phf.Footer.Font = new Font("Tahoma", 8);
            // Footer: page count on the left, empty centre, fixed text on the right.
            phf.Footer.Content.AddRange(new string[] { Rodape, Rodape2, Rodape3 });
            phf.Footer.LineAlignment = BrickAlignment.Near;
            //Visualiza em PopUp
            printingLink.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }



    }
}
