/*
 * Runs a report form that reads session, user, company and branch codes from command-line
 * arguments, points its two SQL data sources at an Oracle connection string from ClasseBelvebex,
 * and fills the filter lookups when it loads. The Consultar button copies the company, the branch
 * and the four lookup selections into the report query's parameters and then fills the grid. Load
 * has to run before that, because it sets the connection and the company and branch fields those
 * parameters read. Other buttons collapse or expand the grid groups, export the grid to an .xlsx
 * file or open a print preview, and moving the mouse highlights the row under the cursor.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraGrid.Views.Grid;
using ClasseBelvebex;
using DevExpress.DataAccess.ConnectionParameters;
using DevExpress.DataAccess.Sql;
using System.Drawing.Printing;
using DevExpress.XtraPrinting;


namespace _2389
{
    public partial class FmRelatorio : Form
    {
        private string Sessao;
        /// <summary>
        /// These defaults are used for the first BelvebexConecta assignment in Load, and are
        /// replaced by the -e, -f and -u argument values once those pass the check.
        /// </summary>
        private int _empresa = 1;
        private int _filial = 1;
        private int _usuario = 25;
        /// <summary>
        /// Default session name, which a -s argument overrides. Since it starts non-empty, the
        /// check in Load only fails on it when -s is passed with nothing after it.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        /// <summary>
        /// These are filled from the -u, -e, -f and -p arguments; if any of the first three stays
        /// empty, Load stops with a warning.
        /// </summary>
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "0";
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        public FmRelatorio()
        {
            InitializeComponent();             
            // The header is hidden when there is at most one tab page, which is the case with the
            // single tbRelatorio page built by InitializeComponent.
            if (tcRelatorio.TabPages.Count <= 1)
            {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }
        }

        private void Fm2333_Load(object sender, EventArgs e)
        {
            // The shared connection settings are set from the defaults before the arguments are
            // read, and set again below with the parsed values.
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            // Each argument is a two-character prefix followed by its value, so -e1 gives
            // empresaAmbiente "1". Element 0 is the program's own path and matches no prefix
            // unless it starts with one.
            string[] arguments = Environment.GetCommandLineArgs();

            try
            {
                for (int i = 0; i < arguments.Length; i++)
                {
                    // An argument shorter than two characters makes Substring throw; the empty
                    // catch then ends the whole loop, keeping only the values read before it.
                    if (arguments[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }

                }
            }
            catch { }

            // The -p value is not checked, so programaAmbiente keeps "0" when it is absent.
            // Returning here leaves both data sources without connection parameters and the
            // lookups unfilled, while the form stays open.
            if ((sessaoAmbiente.Length < 1) || (usuarioAmbiente.Length < 1) || (empresaAmbiente.Length < 1) || (filialAmbiente.Length < 1))
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

            // An empty value would make Convert.ToInt32 throw FormatException. The warning above
            // returns first, so a missing argument does not reach this line.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            Sessao = sessaoAmbiente;
            // Classe receives the session before its DBRetornaValor and ConexaoString calls below.
            Classe.Sessao = Sessao;

            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;


            // The selected text, built with Oracle's || concatenation, is appended to the form
            // caption; ShowGridPreview later prints that caption as the report title.
            string strsql = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN " +
                             "  from sist_empresa e, sist_usuario u " +
                             "  where e.empresa = " + _empresa +
                             "   and e.filial = " + _filial +
                             "   and u.CODIGO = " + _usuario;

            string valorretorno = Classe.DBRetornaValor(strsql);
            this.Text += valorretorno;


            string stringcon = Classe.ConexaoString();

            // Both data sources share this one parameters object, and the XpoProvider=Oracle
            // prefix goes in front of the string returned by ConexaoString.
            CustomStringConnectionParameters p = new CustomStringConnectionParameters { ConnectionString = "XpoProvider=Oracle;" + stringcon };
            DsFiltro.ConnectionParameters = p;
            DsGrid.ConnectionParameters = p;


            // Atribui os parametros ao relatorio
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsFiltro.Queries["QryProduto"]).Parameters, "P_EMPRESA").Value = _empresa;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsFiltro.Queries["QryGrupo"]).Parameters, "P_EMPRESA").Value = _empresa;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsFiltro.Queries["QryFamilia"]).Parameters, "P_EMPRESA").Value = _empresa;

            // Filling runs all four DsFiltro queries; Qrytipopoduto takes no parameter, so only
            // the other three receive the company code. The report grid's DsGrid is filled later,
            // on Consultar.
            DsFiltro.Fill();
        }

        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            GvMargemContrib.CollapseAllGroups();
        }

        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            GvMargemContrib.ExpandAllGroups();
        }

        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                GeraExcel(GvMargemContrib, tbRelatorio.Text);
            }
        }

        /// <summary>
        /// The tab text becomes the suggested file name. The export runs only when the dialog
        /// returns OK with a non-empty name, and any exception from the dialog or from writing the
        /// file ends in the permission message instead of propagating.
        /// </summary>
        private void GeraExcel(GridView grid, string fileName)
        {
            try
            {
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";

                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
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
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_EMPRESA").Value = _empresa;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_FILIAL").Value = _filial;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_TIPO_PRODUTO").Value = Convert.ToString(CbTipoProduto.EditValue);
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_GRUPO").Value = CbGrupo.EditValue;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((CustomSqlQuery)DsGrid.Queries["QryRelatorio"]).Parameters, "P_FAMILIA").Value = CbFamilia.EditValue;
            try
            {
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                DsGrid.Fill();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            // This runs after both a successful fill and a caught error, so the wait form opened
            // in the try is closed either way, though only after the error message is dismissed.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();

        }

        /// <summary>
        /// Holds the handle of the row under the mouse; Int32.MinValue marks that no row is
        /// hovered.
        /// </summary>
        int hotTrackRow = Int32.MinValue;
        int HotTrackRow
        {
            get { return hotTrackRow; }
            // Both the old and the new row are refreshed, so the old one loses its highlight and
            // the new one gains it through RowCellStyle. The equality check skips redraws while
            // the mouse stays on the same row.
            set
            {
                if (hotTrackRow != value)
                {
                    int oldValue = this.hotTrackRow;
                    this.hotTrackRow = value;
                    GvMargemContrib.RefreshRow(oldValue);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            GridView view = sender as GridView;
            // Only a hit inside a row cell sets the hovered row; any other position, such as a
            // column header or empty space, clears it.
            DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo info = view.CalcHitInfo(new Point(e.X, e.Y));
            if (info.InRowCell)
            {
                HotTrackRow = info.RowHandle;
                return;
            }
            HotTrackRow = Int32.MinValue;
        }

        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            // This runs for each cell painted, so every cell of the hovered row gets the highlight
            // colour.
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;
            }
        }

        private void simpleButton1_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ShowGridPreview(GvMargemContrib);
            }
        }

        /// <summary>
        /// Builds a print link for the grid control on A4 paper with margins of 50 on each side.
        /// Each header and footer gets three entries, which fill the left, centre and right
        /// positions: the empty developer field, the form caption and the print date on top, and
        /// the page count, an empty field and the developer mark at the bottom.
        /// </summary>
        private void ShowGridPreview(GridView gridView)
        {

            // Without the printing library the method warns and returns before it changes any
            // print options.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                System.Windows.Forms.MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }
            // The grid's own RTF page header and footer are cleared before the link's header and
            // footer are set up.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;

            string strRodapePagina = "Pág. [Page # of Pages #]";
            string strLocal = string.Empty;
            string strRodapeDeveloper = "© belvebex.example";
            string strDeveloper = string.Empty;
            string strTituloRelatorio = this.Text;
            string strData = "Data: [Date Printed]";

            System.Drawing.Printing.PaperKind psOrientacao = System.Drawing.Printing.PaperKind.A4;

            DevExpress.XtraPrinting.PrintableComponentLink link =
                    new DevExpress.XtraPrinting.PrintableComponentLink(new DevExpress.XtraPrinting.PrintingSystem());

            link.PaperKind = psOrientacao;
            link.Margins = new System.Drawing.Printing.Margins(50, 50, 50, 50);

            link.Component = gridView.GridControl;

            DevExpress.XtraPrinting.PageHeaderFooter phf =
                    link.PageHeaderFooter as DevExpress.XtraPrinting.PageHeaderFooter;

            phf.Header.Font = new Font("Tahoma", 8);
            phf.Header.Content.AddRange(new string[] { strDeveloper, strTituloRelatorio, strData });
            phf.Header.LineAlignment = BrickAlignment.Near;

            phf.Footer.Font = new Font("Tahoma", 8);
            phf.Footer.Content.AddRange(new string[] { strRodapePagina, strLocal, strRodapeDeveloper });
            phf.Footer.LineAlignment = BrickAlignment.Near;

            link.ShowRibbonPreview(gridView.GridControl.LookAndFeel);

        }

        private void PainelFiltro_Paint(object sender, PaintEventArgs e)
        {

        }


        
    }
}
