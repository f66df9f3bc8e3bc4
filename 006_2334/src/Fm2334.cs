/*
 * Runs a date-range sales report in an editable-free grid, with Excel export and mouse
 * hot-tracking of rows. The constructor presets the range to the current month. Load reads the
 * session, user, company and branch from command-line switches, puts the user and company into the
 * title, and gives the grid's data source an Oracle connection. Consultar copies the two dates
 * into the grid query's parameters and refills it. MouseMove stores the row under the cursor in
 * HotTrackRow, whose setter repaints rows so RowCellStyle can colour it.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Columns;
using ClasseBelvebex;
using Belvebex;
using System.Security;
using System.Net.Mail;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.LookAndFeel;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraSplashScreen;

namespace _2334
{
    public partial class Fm2334 : Form
    {
        #region Customizações de Interface

        /// <summary>
        /// Defaults used until Load has all four switches; they are replaced only after that check
        /// passes.
        /// </summary>
        int _empresa = 1;
        int _filial = 6;
        int _usuario = 25;

        private string Sessao;
        public string sessaoAmbiente = "BELVEBEX Testes"; // sessao do ambiente de TESTES
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "2334";


        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        public Fm2334()
        {
            InitializeComponent();

            DateTime Hoje = DateTime.Today;

            // The last day comes from the month length, so a 30-day month gives day 1 to day 30,
            // and leap-year February ends on the 29th.
            int DiasNoMes = DateTime.DaysInMonth(Hoje.Year, Hoje.Month);
            DateTime DataIni = new DateTime(Hoje.Year, Hoje.Month, 1);
            DateTime DataFim = new DateTime(Hoje.Year, Hoje.Month, DiasNoMes);

            EdDataIni.DateTime = DataIni;
            EdDataFim.DateTime = DataFim;
        }

        private void Fm2333_Load(object sender, EventArgs e)
        {

            // These run before the switches are parsed, so the shared connection settings get the
            // field defaults, not the switch values.
            BelvebexConecta.Default.Sessao = sessaoAmbiente;
            BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            BelvebexConecta.Default.CodigoEmpresa = _empresa;
            BelvebexConecta.Default.CodigoFilial = _filial;

            String[] commandLine = Environment.GetCommandLineArgs();

            try
            {
                // Each switch is a two-character prefix glued to its value, so "-u25" sets
                // usuarioAmbiente to "25". The executable path at index 0 is checked too. An
                // argument shorter than two characters makes Substring throw, the empty catch ends
                // the loop, and switches after it are ignored.
                for (int i = 0; i < commandLine.Length; i++)
                {
                    if (commandLine[i].Substring(0, 2) == "-s")
                        sessaoAmbiente = commandLine[i].Substring(2, commandLine[i].Length - 2);

                    if (commandLine[i].Substring(0, 2) == "-u")
                        usuarioAmbiente = commandLine[i].Substring(2, commandLine[i].Length - 2);

                    if (commandLine[i].Substring(0, 2) == "-e")
                        empresaAmbiente = commandLine[i].Substring(2, commandLine[i].Length - 2);

                    if (commandLine[i].Substring(0, 2) == "-f")
                        filialAmbiente = commandLine[i].Substring(2, commandLine[i].Length - 2);

                    if (commandLine[i].Substring(0, 2) == "-p")
                        programaAmbiente = commandLine[i].Substring(2, commandLine[i].Length - 2);
                }
            }
            catch
            {
            }



            // sessaoAmbiente starts non-empty, so in practice -u, -e and -f are required.
            // Returning here leaves DsGrid without connection parameters.
            if ((sessaoAmbiente.Length < 1) || (usuarioAmbiente.Length < 1) || (empresaAmbiente.Length < 1) || (filialAmbiente.Length < 1))
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }


            // A non-numeric switch value throws here; nothing catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            Sessao = sessaoAmbiente;

            Classe.Sessao = this.Sessao;


            // Mostra Usuario e Empresa na tela

            String sql = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   " +
                                       "from sist_empresa e, sist_usuario u  " +
                                      "where e.empresa = " + _empresa + "   and e.filial = " + _filial +
                                      "   and u.CODIGO = " + _usuario;

            String _MostraUsuario;
            // The appended text also becomes the default Excel file name in BtExcel_Click.
            _MostraUsuario = Classe.DBRetornaValor(sql);
            this.Text = this.Text + _MostraUsuario;


            // Conexão com o Banco de Dados

            string ConnectionString = Classe.ConexaoString();

            var conn = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();


            // The provider prefix tells the data access layer which database driver to build from
            // the plain connection string.
            conn.ConnectionString = "XpoProvider=Oracle;" + ConnectionString;

            DsGrid.ConnectionParameters = conn;

        }


        #endregion


        #region Funções das Interfaces

        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            // The view starts with no grouped column, so this and the expand button only change
            // anything after the user groups rows.
            GvMargemContrib.CollapseAllGroups();
        }

        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            GvMargemContrib.ExpandAllGroups();
        }

        private void BtExcel_Click(object sender, EventArgs e)
        {
            try
            {
                saveFileDialog.FileName = this.Text;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";

                // An empty name is skipped even when the dialog returns OK.
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    GvMargemContrib.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }

        }

       private void BtConsulta_Click(object sender, EventArgs e)
        {
            // Only checks that both editors show text; a start date after the end date is still
            // sent to the query.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                // Parameter names must match those declared on QryMargemContrib in the designer.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATAINI").Value = EdDataIni.DateTime;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters, "P_DATAFIM").Value = EdDataFim.DateTime;

                try
                {
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");

                    // Fill runs the query on the UI thread, which is why the wait form is shown
                    // first.
                    DsGrid.Fill();

                    GvMargemContrib.BestFitColumns();

                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
                // Outside the try, so the wait form closes after success or after the error
                // message.
                SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);

            }
        }

        #endregion

        /// <summary>
        /// int.MinValue means no row is hot-tracked.
        /// </summary>
        private int hotTrackRow = int.MinValue;
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                // Repainting both the previous and new row removes the old highlight and draws the
                // new one; unchanged values skip the repaint.
                if (hotTrackRow != value)
                {
                    int prevValue = hotTrackRow;
                    hotTrackRow = value;

                    GvMargemContrib.RefreshRow(prevValue);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            GridView view = sender as GridView;

            GridHitInfo hitInfo = view.CalcHitInfo(new Point(e.X, e.Y));

            // Headers, footers, group rows and empty space all clear the highlight.
            if (hitInfo.InRowCell)
                HotTrackRow = hitInfo.RowHandle;
            else
                HotTrackRow = int.MinValue;
        }

        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            // Overrides the even/odd row colours set in the designer for the row under the mouse.
            if (e.RowHandle == HotTrackRow)
                e.Appearance.BackColor = Color.CornflowerBlue;
        }

        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e)
        {
        }
    }
}
