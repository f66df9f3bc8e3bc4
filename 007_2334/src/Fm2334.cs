/*
 * Lets the user pick an emission date range, fills a grid from a parameterized SQL query on button
 * press, and offers collapsing or expanding the grid's groups, export to an xlsx file and hover
 * highlighting of rows. The Load handler reads command-line switches, sets the shared
 * BelvebexConecta defaults and gives the grid data source its connection string. If a required
 * switch is missing it returns before that last step. The hotTrackRow field is shared by the
 * mouse-move and row-style handlers, which together paint the row under the cursor.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using ClasseBelvebex;
using DevExpress.LookAndFeel;
using Belvebex;
using DevExpress.Data;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraReports.Parameters;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraEditors.Controls;
using DevExpress.Export;
using DevExpress.XtraPrinting;




namespace _2334
{
    public partial class Fm2334 : Form
    {

        string Sessao;  
        /// <summary>
        /// These defaults are written to BelvebexConecta before the arguments are read, and are
        /// replaced by the parsed values once all required switches are present.
        /// </summary>
        int _empresa = 1, _filial = 6, _usuario = 25;

        /// <summary>
        /// int.MinValue marks that no data row is under the mouse.
        /// </summary>
        int hotTrackRow = int.MinValue;

        /// <summary>
        /// Only the session has a non-empty default, so it passes the check in Load without a -s
        /// switch; user, company and branch must arrive as arguments.
        /// </summary>
        public String sessaoAmbiente = "BELVEBEX Testes";
        public String usuarioAmbiente = "";
        public String empresaAmbiente = "";
        public String filialAmbiente = "";
        public String programaAmbiente = "2334";

        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Presets the range to the whole current month; in a 30-day month the editors get day 1
        /// and day 30, taken from DaysInMonth.
        /// </summary>
        public Fm2334()
        {
            InitializeComponent();
            var today = DateTime.Today;
            int days = DateTime.DaysInMonth(today.Year, today.Month);
            DateTime first = new DateTime(today.Year, today.Month, 1);
            DateTime last = new DateTime(today.Year, today.Month, days);
            EdDataIni.DateTime = first;
            EdDataFim.DateTime = last;
           
        }

        private void Fm2333_Load(object sender, EventArgs e)
        {
            // These take the field initial values first; they are set again once the
            // command-line arguments have been parsed below.
            BelvebexConecta.Default.Sessao = sessaoAmbiente;
            BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            BelvebexConecta.Default.CodigoEmpresa = _empresa;
            BelvebexConecta.Default.CodigoFilial = _filial;
            // The first element is the executable path; it is tested like any other argument and
            // matches no switch unless it begins with one of the prefixes.
            string[] args = Environment.GetCommandLineArgs();

         
            // An argument shorter than two characters throws in Substring, and the empty catch
            // then stops the loop, so switches after it are not read.
            try
            { for (int i = 0; i < args.Length; i++)
                { 
                if (args[i].Substring(0, 2) == "-s")
                        {
                            // The value is everything after the two-character prefix, so "-e3"
                            // gives "3" and a bare "-e" gives an empty string, which then fails
                            // the check below.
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
            { }

            // The session, user, company and branch values are all needed to run outside the
            // Belvebex launcher.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 ||
                empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }
            // Convert.ToInt32 throws on non-numeric text, and nothing in this method catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            BelvebexConecta.Default.Sessao = sessaoAmbiente;
            BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            BelvebexConecta.Default.CodigoEmpresa = _empresa;
            BelvebexConecta.Default.CodigoFilial = _filial;
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            String Sql, NomeFilial;
            // The integers are concatenated straight into the text, and the single returned column
            // becomes a suffix to the window caption.
            Sql = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   " +
                "from sist_empresa e, sist_usuario u  where e.empresa = " + _empresa + "   and e.filial = " + _filial + "   and u.CODIGO = " + _usuario;

            NomeFilial = Classe.DBRetornaValor(Sql);

            this.Text += NomeFilial;

            String ConnString;
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters CustomConnectionString;
            // Only DsGrid receives this connection; DsFiltro keeps the connection name set in the
            // designer.
            ConnString = Classe.ConexaoString();
            CustomConnectionString = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
            CustomConnectionString.ConnectionString = "XpoProvider=Oracle;" + ConnString;
            DsGrid.ConnectionParameters = CustomConnectionString;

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
            try
            {
                saveFileDialog.FileName = "2334 - Relatório de Vendas por Cliente";
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx"; //formato do arquivo de saída
                // A cancelled dialog or an empty file name skips the export without a message.
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    XlsxExportOptionsEx opt = new XlsxExportOptionsEx();
                    opt.ExportType = ExportType.WYSIWYG;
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
            // Both editors must show text; there is no check that the start date comes before the
            // end date.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {

                // The names P_DATAINI and P_DATAFIM must match the parameters declared on
                // QryMargemContrib, otherwise GetByName finds nothing and the next line fails
                // outside the try.
                SqlQuery queryMargemContrib = DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery;

                IParameter parameterPSecao = ParameterHelper.GetByName(queryMargemContrib.Parameters, "P_DATAINI");
                parameterPSecao.Value = EdDataIni.DateTime;

                IParameter parameterPGrupo = ParameterHelper.GetByName(queryMargemContrib.Parameters, "P_DATAFIM");
                parameterPGrupo.Value = EdDataFim.DateTime;

                try
                {

                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();
                    GvMargemContrib.BestFitColumns();
                }
                catch (Exception error)
                {
                    MessageBox.Show(error.Message);
                }
                // Placed after the try/catch so the wait form closes whether Fill succeeds or
                // throws.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();

            }
            else
            { MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning); }
        }

        /// <summary>
        /// Changing the value refreshes both the old and the new row, so RowCellStyle runs again
        /// for each: the old row loses the highlight and the new one gains it. Setting the same
        /// value does nothing.
        /// </summary>
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                if (hotTrackRow != value)
                {
                    int prevRow = hotTrackRow;
                    hotTrackRow = value;

                    GvMargemContrib.RefreshRow(prevRow);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        
    }

        private void GvMargemContrib_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            GridView view = sender as GridView;
            // Only a hit on a data cell counts; headers, group rows, the footer and empty space
            // clear the highlight.
            GridHitInfo hi = view.CalcHitInfo(new Point(e.X, e.Y));
            if (hi.InRowCell)
            {
                HotTrackRow = hi.RowHandle;
            }
            else
            {
                HotTrackRow = int.MinValue;
            }
        }

        private void GvMargemContrib_RowCellStyle(object sender, DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs e)
        {
            // Only the hovered row is recoloured; every other row keeps the view's even and odd
            // row appearance.
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;

            }
        }

        private void GvMargemContrib_CustomDrawFooterCell(object sender, DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs e)
        {


        }
    }


}
