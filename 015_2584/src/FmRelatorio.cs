/*
 * A Windows Forms screen with four report grids and two charts on tabs, plus date and lookup
 * filter editors. It takes its session, user, company and branch from the command line. The
 * constructor hides the tab header when there is only one page and presets the date range to the
 * current month. On load, the parsed values go into the shared default connection and the Classe
 * helper, and the title gets the company and user text. Both SQL data sources then share one
 * Oracle connection, and the filter queries get company and user parameters before DsFiltro is
 * filled. The group, ungroup and Excel buttons each act on the grid of the selected report tab,
 * found by comparing the selected index with each page's TabIndex.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace _2584
{
    public partial class FmRelatorio : Form
    {
        private int _empresa = 1;
        private int _filial;
        private int _usuario = 25;
        /// <summary>
        /// Replaced by the -s argument during load; the load check treats an empty value as
        /// missing.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        /// <summary>
        /// Stays empty unless a -u argument is given, and empty stops the load; empresaAmbiente and
        /// filialAmbiente follow the same rule with -e and -f.
        /// </summary>
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        /// <summary>
        /// Set from a -p argument, keeping "0" when none is given.
        /// </summary>
        public string programaAmbiente = "0";
        private string Sessao;
        /// <summary>
        /// Helper that gets Sessao during load and must have it before DBRetornaValor and
        /// ConexaoString are called.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private int hotTrackRow = -2147483648;

        private System.ComponentModel.IContainer components;
        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView GvMargemContrib;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.SimpleButton BtAgrupar;
        private DevExpress.XtraEditors.SimpleButton BtDesagrupar;
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private DevExpress.XtraEditors.GroupControl GroupData;
        private DevExpress.XtraEditors.LabelControl labelControl6;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDataFim;
        private DevExpress.XtraEditors.DateEdit EdDataIni;
        private DevExpress.XtraEditors.SimpleButton BtExcel;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.DataAccess.Sql.SqlDataSource DsGrid;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private DevExpress.XtraTab.XtraTabControl tcRelatorio;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private DevExpress.XtraEditors.LabelControl labelControl7;
        private DevExpress.XtraEditors.TextEdit TxtOS;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio2;
        private DevExpress.XtraEditors.PanelControl panelControl1;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gvRelatorio2;
        private System.Windows.Forms.BindingSource qryRelatorioBindingSource;
        private System.Windows.Forms.BindingSource qryRelatorioAgrupadoBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.LookUpEdit CbTecnico;
        private DevExpress.XtraEditors.LabelControl labelControl9;
        private DevExpress.XtraEditors.LookUpEdit CbGrupo;
        private DevExpress.XtraEditors.LabelControl labelControl8;
        private DevExpress.XtraEditors.TextEdit TxtServico;
        private DevExpress.XtraEditors.LabelControl labelControl12;
        private DevExpress.XtraEditors.LookUpEdit CbTipoOS;
        private DevExpress.XtraEditors.LabelControl labelControl11;
        private DevExpress.XtraEditors.LookUpEdit CbFamilia;
        private DevExpress.XtraEditors.LabelControl labelControl10;
        private DevExpress.XtraEditors.LookUpEdit CbSubGrupo;
        private DevExpress.XtraGrid.Columns.GridColumn colSERVICO1;
        private DevExpress.XtraGrid.Columns.GridColumn colDESC_PRODUTO1;
        private DevExpress.XtraGrid.Columns.GridColumn colTECNICO1;
        private DevExpress.XtraGrid.Columns.GridColumn colHORAS_FATURADAS1;
        private DevExpress.XtraGrid.Columns.GridColumn colHORAS_REGISTRADAS1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_FATURAMENTO1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_DESCONTO1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_FATURA_DESCONTO1;
        private DevExpress.XtraEditors.LabelControl labelControl13;
        private DevExpress.XtraEditors.LookUpEdit CbFilial;
        private DevExpress.XtraEditors.TextEdit TxtNF;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio3;
        private System.Windows.Forms.BindingSource qryRelatorioTecnicoBindingSource;
        private DevExpress.XtraGrid.GridControl gridControl2;
        private DevExpress.XtraGrid.Views.Grid.GridView gvRelatorio3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn5;
        private DevExpress.XtraGrid.Columns.GridColumn colEMISSAO1;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio4;
        private DevExpress.XtraGrid.GridControl gridControl3;
        private DevExpress.XtraGrid.Views.Grid.GridView gvRelatorio4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn1;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn6;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn7;
        private System.Windows.Forms.BindingSource qryRelatorioServicoBindingSource;
        private System.Windows.Forms.BindingSource qryGrupoBindingSource;
        private System.Windows.Forms.BindingSource qrySubGrupoBindingSource;
        private System.Windows.Forms.BindingSource qryFamiliaBindingSource;
        private System.Windows.Forms.BindingSource qryFilialBindingSource;
        private System.Windows.Forms.BindingSource qryTipoOsBindingSource;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        private System.Windows.Forms.BindingSource qryTecnicoBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colEMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_OS;
        private DevExpress.XtraGrid.Columns.GridColumn colOS;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colOCORRENCIA;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_CLIENTE;
        private DevExpress.XtraGrid.Columns.GridColumn colSERVICO;
        private DevExpress.XtraGrid.Columns.GridColumn colDESC_PRODUTO;
        private DevExpress.XtraGrid.Columns.GridColumn colHORAS_FATURADAS;
        private DevExpress.XtraGrid.Columns.GridColumn colHORAS_REGISTRADAS;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_FATURAMENTO;
        private DevExpress.XtraGrid.Columns.GridColumn colTECNICO;
        private DevExpress.XtraEditors.LabelControl labelControl15;
        private DevExpress.XtraEditors.LookUpEdit CbOcorrencia;
        private DevExpress.XtraEditors.LabelControl labelControl14;
        private DevExpress.XtraEditors.LookUpEdit CbSituacao;
        private System.Windows.Forms.BindingSource qry_SituacaoBindingSource;
        private System.Windows.Forms.BindingSource qry_OcorrenciaBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colQtde_horas;
        private System.Windows.Forms.BindingSource qryGraficoBindingSource;
        private System.Windows.Forms.BindingSource qryGraficoBindingSource1;
        private DevExpress.XtraTab.XtraTabPage tbGrafico1;
        private DevExpress.XtraCharts.ChartControl chartControl1;
        private System.Windows.Forms.BindingSource qryGrafico2BindingSource;
        private DevExpress.XtraTab.XtraTabPage tbGrafico2;
        private DevExpress.XtraCharts.ChartControl chartControl2;

        /// <summary>
        /// The tab control and date editors used below exist only after InitializeComponent has
        /// built the designer controls.
        /// </summary>
        public FmRelatorio()
        {
            InitializeComponent();

            // With a single page there is no other tab to choose, so the header row is hidden.
            if (tcRelatorio.TabPages.Count <= 1)
            {
                tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False;
            }

            // DateTime.Today has a zero time part, so both dates fall at midnight. For any day in
            // April, DiasMes is 30, giving April 1 to April 30; in a leap-year February it is 29.
            DateTime InicioMes = DateTime.Today;
            int DiasMes = System.DateTime.DaysInMonth(InicioMes.Year, InicioMes.Month);
            DateTime PrimeiroDia = new DateTime(InicioMes.Year, InicioMes.Month, 1);
            DateTime UltimoDia = new DateTime(InicioMes.Year, InicioMes.Month, DiasMes);
            EdDataIni.DateTime = PrimeiroDia;
            EdDataFim.DateTime = UltimoDia;
        }

        private void Fm2333_Load(object sender, EventArgs e)
        {
            // Registry the connection parameters in the 'Defaut Connextions'. 
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            // This runs before the command line is parsed, so the default connection gets the
            // field initial values (user 25, company 1, branch 0, the built-in session name). The
            // parsed values are written to it once the command line has been read.
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            #region Passando parametro pelo Executavel Argumentos

            // Element 0 is the executable path, so it is tested against the flags too. Each flag
            // carries its value directly after it, as in "-e3", which gives empresaAmbiente "3",
            // and a repeated flag overwrites the earlier value.
            string[] args = Environment.GetCommandLineArgs();

            // Substring(0, 2) throws for an argument shorter than two characters. The empty catch
            // then ends the loop at that argument, keeping the values read so far and leaving
            // later arguments unread.
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    // The prefix test is exact and case-sensitive, and arguments with no known
                    // prefix are passed over.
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

            // This check shows the message and stops loading when any required value is
            // missing, so the conversions below are not reached.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

    

            // These strings must be integer text such as "3", since Convert.ToInt32 throws
            // FormatException for anything else.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            // Overwrites the default connection values written at the start of load with the
            // parsed ones.
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            #endregion

            // Sessao holds the parsed session and is copied into Classe before any database call.
            Sessao = sessaoAmbiente; 


            Classe.Sessao = Sessao;

            // Exibe nome da empresa e login do usuário no título. 
            string varSqlRegistro =
                    "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN " +
                    "  from sist_empresa e, sist_usuario u " +
                    " where e.empresa = " + _empresa +
                    "   and e.filial = " + _filial +
                    "   and u.CODIGO = " + _usuario;

            // DBRetornaValor runs the query with the parsed company, branch and user codes. Its
            // text, which starts with spaces, is appended to the designer title, giving for
            // example "Title     Empresa: X     Usuário: Y".
            string MostraEmpresao = Classe.DBRetornaValor(varSqlRegistro);


            this.Text = this.Text + MostraEmpresao;

            //Instancia String de conexão
            string StringConecta = Classe.ConexaoString();

            //Classe Utilizada para Conexão. 
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters dsConexao = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
            // The XpoProvider=Oracle prefix tells the DevExpress data access layer which provider
            // to use. The same parameters object is given to both data sources.
            dsConexao.ConnectionString = "XpoProvider=Oracle;" + StringConecta;
            this.DsFiltro.ConnectionParameters = dsConexao;
            // DsGrid receives the connection here but is not filled in this method.
            this.DsGrid.ConnectionParameters = dsConexao;

            // Each named query must exist in DsFiltro as a CustomSqlQuery; otherwise the as cast
            // gives null and the next line throws.
            DevExpress.DataAccess.Sql.CustomSqlQuery query13= this.DsFiltro.Queries["QryProduto"] as DevExpress.DataAccess.Sql.CustomSqlQuery;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query13.Parameters, "P_EMPRESA").Value = _empresa;

            DevExpress.DataAccess.Sql.CustomSqlQuery query2 = this.DsFiltro.Queries["QryFamilia"] as DevExpress.DataAccess.Sql.CustomSqlQuery;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query2.Parameters, "P_EMPRESA").Value = _empresa;

            DevExpress.DataAccess.Sql.CustomSqlQuery query3 = this.DsFiltro.Queries["QryFilial"] as DevExpress.DataAccess.Sql.CustomSqlQuery;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query3.Parameters, "P_EMPRESA").Value = _empresa; 
            // QryFilial is the only filter query here that also receives the user code.
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query3.Parameters, "P_USUARIO").Value = _usuario; 

            DevExpress.DataAccess.Sql.CustomSqlQuery query4 = this.DsFiltro.Queries["QryGrupo"] as DevExpress.DataAccess.Sql.CustomSqlQuery;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query4.Parameters, "P_EMPRESA").Value = _empresa; 
            DevExpress.DataAccess.Sql.CustomSqlQuery query5 = this.DsFiltro.Queries["QrySubGrupo"] as DevExpress.DataAccess.Sql.CustomSqlQuery;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query5.Parameters, "P_EMPRESA").Value = _empresa;
            // Runs only after the connection and every parameter above are set, so the lookups
            // load with the parsed company and user instead of designer values.
            DsFiltro.Fill(); 
        }
        private void BtAgrupar_Click(object sender, EventArgs e)
        {

          

            // The selected index is compared with each report page's TabIndex, so each page's
            // TabIndex must equal its position in tcRelatorio. The first match wins, and the chart
            // tabs have no branch of their own.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                EncolherGrid(GvMargemContrib);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                EncolherGrid(gvRelatorio2); 
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                EncolherGrid(gvRelatorio3);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                EncolherGrid(gvRelatorio4);
                return;
            }
        }
        /// <summary>
        /// Collapses every group row of the given view, leaving only group headers visible.
        /// </summary>
        private void EncolherGrid(DevExpress.XtraGrid.Views.Grid.GridView grid)
        {
            grid.CollapseAllGroups();
        }
        /// <summary>
        /// Same tab matching as BtAgrupar_Click, expanding groups instead of collapsing them.
        /// </summary>
        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ExpandGrid(GvMargemContrib);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                ExpandGrid(gvRelatorio2);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                ExpandGrid(gvRelatorio3);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                ExpandGrid(gvRelatorio4);
                return;
            }
        }
        /// <summary>
        /// Expands every group row of the given view so detail rows show again.
        /// </summary>
        private void ExpandGrid(DevExpress.XtraGrid.Views.Grid.GridView grid)
        {
            grid.ExpandAllGroups();
        }

        /// <summary>
        /// Same tab matching as BtAgrupar_Click; the page caption is passed on as the suggested
        /// file name.
        /// </summary>
        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                GeraExcel(GvMargemContrib, tbRelatorio.Text);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                GeraExcel(gvRelatorio2, tbRelatorio2.Text);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                GeraExcel(gvRelatorio3, tbRelatorio3.Text);
                return;
            }

            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                GeraExcel(gvRelatorio4, tbRelatorio4.Text);
                return;
            }
        }
        /// <summary>
        /// Shows the save dialog and exports the given view to an Excel workbook at the chosen
        /// path.
        /// </summary>
        private void GeraExcel(DevExpress.XtraGrid.Views.Grid.GridView grid, string fileName)
        {
            try
            {
                // The tab caption fills the file name box, and the user can change it before
                // saving.
                this.saveFileDialog.FileName = fileName;
                // The filter limits the dialog to .xlsx files, matching the ExportToXlsx call
                // below.
                this.saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                // Cancelling, or closing with an empty name, skips both the export and the success
                // message.
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    grid.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação",
                        MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch
            {
                // Any exception from the dialog or the export lands here and shows this permission
                // message, whatever its actual cause.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada"); 
            }
        }
    }
}
