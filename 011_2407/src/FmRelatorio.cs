/*
 * A WinForms report screen with several tabs, each holding one grid. The constructor presets the
 * date filters to the current month. The load handler reads session, user, company and branch
 * codes from the command line and stores them in the _empresa, _filial and _usuario fields. It
 * then points both data sources at the database and passes those codes into the filter queries
 * before filling them. The buttons act on the grid of whichever tab is selected: they collapse its
 * groups, expand its groups, or export it to an .xlsx file.
 */
using ClasseBelvebex;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using System;
using System.Collections;
using System.ComponentModel;
using System.Data.SqlClient;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
namespace _2407
{
    using DevExpress.DataAccess.ConnectionParameters;
    using DevExpress.DataAccess.Sql;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraGrid;
    using DevExpress.XtraGrid.Columns;
    using DevExpress.XtraGrid.Views.Grid;
    using DevExpress.XtraGrid.Views.Grid.ViewInfo;
    using DevExpress.XtraReports.Parameters;
    using DevExpress.XtraTab;
    using System.Reflection.Emit;

    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// Until the load handler parses the arguments, these hold their initializer values:
        /// _filial is 0 (the int default), _empresa is 1 and _usuario is 25.
        /// </summary>
        private int _filial;
        private int _empresa = 1;
        private int _usuario = 25;
        private string Sessao;
        /// <summary>
        /// Because this starts non-empty, the session check in the load handler passes even when no
        /// -s argument is given.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "0";
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private IContainer components;
        private PanelControl PainelFiltro;
        private PanelControl PainelGrid;
        private GridControl GdMargemContrib;
        private GridView GvMargemContrib;
        private LookUpEdit CbProduto;
        private LookUpEdit CbCliente;
        private LabelControl labelControl5;
        private LabelControl labelControl4;
        private LabelControl labelControl3;
        private SimpleButton BtAgrupar;
        private SimpleButton BtDesagrupar;
        private SimpleButton BtConsulta;
        private GroupControl GroupData;
        private LabelControl labelControl6;
        private LabelControl labelControl1;
        private DateEdit EdDataFim;
        private DateEdit EdDataIni;
        private SimpleButton BtExcel;
        private SqlDataSource DsFiltro;
        private BindingSource qryClienteBindingSource;
        private BindingSource qryProdutoBindingSource;
        private SaveFileDialog saveFileDialog;
        private SqlDataSource DsGrid;
        private DefaultLookAndFeel defaultLookAndFeel1;
        private XtraTabControl tcRelatorio;
        private XtraTabPage tbRelatorio;
        private SimpleButton simpleButton1;
        private ErrorProvider errorProvider1;
        private LabelControl labelControl7;
        private TextEdit TxtOS;
        private XtraTabPage tbRelatorio2;
        private PanelControl panelControl1;
        private GridControl gridControl1;
        private GridView gvRelatorio2;
        private BindingSource qryRelatorioBindingSource;
        private BindingSource qryRelatorioAgrupadoBindingSource;
        private GridColumn colOS;
        private GridColumn colEMISSAO;
        private GridColumn colFILIAL;
        private GridColumn colTIPO_OS;
        private GridColumn colSERVICO;
        private GridColumn colDESC_PRODUTO;
        private GridColumn colTECNICO;
        private GridColumn colHORAS_FATURADAS;
        private GridColumn colHORAS_REGISTRADAS;
        private GridColumn colVALOR_FATURAMENTO;
        private GridColumn colPERC_DESCONTO;
        private GridColumn colVALOR_DESCONTO;
        private GridColumn colVALOR_FATURA_DESCONTO;
        private LabelControl labelControl2;
        private LookUpEdit CbTecnico;
        private BindingSource qryTecnicoBindingSource;
        private LabelControl labelControl9;
        private LookUpEdit CbGrupo;
        private LabelControl labelControl8;
        private TextEdit TxtServico;
        private LabelControl labelControl12;
        private LookUpEdit CbTipoOS;
        private LabelControl labelControl11;
        private LookUpEdit CbFamilia;
        private LabelControl labelControl10;
        private LookUpEdit CbSubGrupo;
        private GridColumn colSERVICO1;
        private GridColumn colDESC_PRODUTO1;
        private GridColumn colTECNICO1;
        private GridColumn colHORAS_FATURADAS1;
        private GridColumn colHORAS_REGISTRADAS1;
        private GridColumn colVALOR_FATURAMENTO1;
        private GridColumn colVALOR_DESCONTO1;
        private GridColumn colVALOR_FATURA_DESCONTO1;
        private BindingSource qryTipoOsBindingSource;
        private LabelControl labelControl13;
        private LookUpEdit CbFilial;
        private BindingSource qryFamiliaBindingSource;
        private BindingSource qryFilialBindingSource;
        private BindingSource qryGrupoBindingSource;
        private BindingSource qrySubGrupoBindingSource;
        private BindingSource qryGrupoBindingSource1;
        private TextEdit TxtNF;
        private GridColumn colNOTA_FISCAL;
        private XtraTabPage tbRelatorio3;
        private BindingSource qryRelatorioTecnicoBindingSource;
        private GridControl gridControl2;
        private GridView gvRelatorio3;
        private GridColumn gridColumn3;
        private GridColumn gridColumn4;
        private GridColumn gridColumn5;
        private GridColumn colEMISSAO1;
        private XtraTabPage tbRelatorio4;
        private GridControl gridControl3;
        private GridView gvRelatorio4;
        private GridColumn gridColumn1;
        private GridColumn gridColumn6;
        private GridColumn gridColumn7;
        private SqlDataSource sqlDataSource1;
        private BindingSource qryRelatorioServicoBindingSource;
        private BindingSource qrySubGrupoBindingSource1;
        int hotTrackRow = Int32.MinValue;

        public FmRelatorio()
        {
            InitializeComponent();

            // When there is at most one page, the tab strip is hidden and the single grid fills
            // the control without a header.
            if (tcRelatorio.TabPages.Count <= 1)
                tcRelatorio.ShowTabHeader = DefaultBoolean.False;

            //Iniciar TODAS AS DATAS COM O MES ATUAL E ANO ATUAL
            DateTime hoje = DateTime.Today;
            // DaysInMonth gives the last day of the current month, for example 30 for a 30-day
            // month or 29 for February in a leap year. The filter range then runs from day 1 to
            // that day.
            int diasMes = DateTime.DaysInMonth(hoje.Year, hoje.Month);
            DateTime primeiroDiaMes = new DateTime(hoje.Year, hoje.Month, 1);
            DateTime ultimoDiaMes = new DateTime(hoje.Year, hoje.Month, diasMes);

            EdDataIni.DateTime = primeiroDiaMes;
            EdDataFim.DateTime = ultimoDiaMes;
            
        }       

        private void Fm2333_Load(object sender, EventArgs e)
        {

            // The connection singleton first gets the initializer values (1, 25, 0), then gets
            // them again after the arguments are parsed and converted.
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            //Pegar os valores passados pelo Belvebex
            string[] args = System.Environment.GetCommandLineArgs();
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    // Each argument is matched on its two-character prefix, and the rest becomes
                    // the value, so "-u42" sets usuarioAmbiente to "42". A later argument with the
                    // same flag overwrites an earlier one. An argument shorter than two characters
                    // makes Substring throw, and the empty catch ends the loop, so any arguments
                    // after it are ignored.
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
            }
            catch { }

            //validar parametros
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                // Returning here leaves the fields at their initializer values. The data sources
                // get no connection and the filter queries are never filled.
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

            // These must be integer text; Convert.ToInt32 throws on non-numeric strings and
            // nothing here catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            //Atribuir o session
            Sessao = sessaoAmbiente;
            // Classe gets the session before the DBRetornaValor and ConexaoString calls below.
            Classe.Sessao = Sessao;

            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;

            //buscar o usuario que esta logado no belvebex  
            string comandoSql;
            string usuario;
            // An Oracle query that builds one string with the || operator. The integer codes are
            // concatenated straight into the SQL, and the result, for example "     Empresa: X
            // Usuário: Y", is appended to the window title.
            comandoSql = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN" +
                         "   from sist_empresa e, sist_usuario u " +
                         " where e.empresa = " + _empresa +
                         "   and e.filial = " + _filial +
                         "   and u.CODIGO = " + _usuario;

            usuario = Classe.DBRetornaValor(comandoSql);

            this.Text = this.Text + usuario;

            //Pegar a conexão do banco e passar para os datasources
            String StringConexao = Classe.ConexaoString();
            CustomStringConnectionParameters parametro = new CustomStringConnectionParameters();
            // The provider prefix is added to the connection string that Classe returns. One
            // parameter object is shared by DsFiltro and DsGrid, but only DsFiltro is filled in
            // this method.
            parametro.ConnectionString = "XpoProvider=Oracle;" + StringConexao;
            DsFiltro.ConnectionParameters = parametro;
            DsGrid.ConnectionParameters = parametro;

            //POPULAR OS PARAMETROS DAS QRYS DOS COMBOBOX
            var qry = DsFiltro.Queries["QryProduto"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter param = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qry.Parameters, "P_EMPRESA");
            param.Value = _empresa;

            var qryTecnico = DsFiltro.Queries["QryTecnico"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter paramTecnico = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qryTecnico.Parameters, "P_EMPRESA");
            paramTecnico.Value = _empresa;

            var qryFamilia = DsFiltro.Queries["QryFamilia"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter paramFamilia = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qryFamilia.Parameters, "P_EMPRESA");
            paramFamilia.Value = _empresa;

            var qryFilial = DsFiltro.Queries["QryFilial"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter paramFilial = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qryFilial.Parameters, "P_EMPRESA");
            paramFilial.Value = _empresa;

            // This fetches the same QryFilial object as above, so that query ends up with both
            // P_EMPRESA (the company) and P_USUARIO (the user) set.
            var qryFilialUsuario = DsFiltro.Queries["QryFilial"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter paramFilialU = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qryFilialUsuario.Parameters, "P_USUARIO");
            paramFilialU.Value = _usuario;


            var qryGrupo = DsFiltro.Queries["QryGrupo"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter paramGrupo = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qryGrupo.Parameters, "P_EMPRESA");
            paramGrupo.Value = _empresa;

            var qrySubGrupo = DsFiltro.Queries["QrySubGrupo"] as CustomSqlQuery;
            DevExpress.XtraReports.Parameters.Parameter paramSubGrupo = ParameterHelper.GetByName(
            (System.Collections.Generic.IEnumerable<DevExpress.Data.IParameter>)qrySubGrupo.Parameters, "P_EMPRESA");
            paramSubGrupo.Value = _empresa;

            // The fill runs only after every P_EMPRESA and P_USUARIO value has been assigned, so
            // the filter queries run with the company and user just parsed.
            DsFiltro.Fill();
        }
        
        /// <summary>
        /// The selected page index is compared with each page's TabIndex in order, and the first
        /// match picks the grid. If none matches, the click does nothing. The same pattern is used
        /// by the expand and Excel buttons.
        /// </summary>
        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                EncolherGrid(GvMargemContrib);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                EncolherGrid(gvRelatorio2);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                EncolherGrid(gvRelatorio3);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                EncolherGrid(gvRelatorio4);
            }
        }

        /// <summary>
        /// Closes every group row of the given view. Detail rows stay in the data but are hidden
        /// under their group headers.
        /// </summary>
        private void EncolherGrid(GridView grid)
        {
            grid.CollapseAllGroups();
        }

        /// <summary>
        /// Mirror of the BtAgrupar handler, using the same page matching but calling ExpandGrid on
        /// the chosen view.
        /// </summary>
        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ExpandGrid(GvMargemContrib);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                ExpandGrid(gvRelatorio2);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                ExpandGrid(gvRelatorio3);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                ExpandGrid(gvRelatorio4);
            }
        }

        /// <summary>
        /// Opens every group row of the given view, including nested levels.
        /// </summary>
        private void ExpandGrid(GridView grid)
        {
            grid.ExpandAllGroups();
        }

        /// <summary>
        /// The tab caption is passed along as the suggested file name, so each export defaults to
        /// the title of its report page.
        /// </summary>
        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                GeraExcel(GvMargemContrib,tbRelatorio.Text);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                GeraExcel(gvRelatorio2,tbRelatorio2.Text);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                GeraExcel(gvRelatorio3,tbRelatorio3.Text);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                GeraExcel(gvRelatorio4,tbRelatorio4.Text);
            }
        }

        /// <summary>
        /// Shows the save dialog with the given name preset and only .xlsx offered. The export runs
        /// only when the user confirms with a non-empty name, so Cancel does nothing. Any exception
        /// from the dialog or the export, whatever its cause, shows the same folder-permission
        /// message.
        /// </summary>
        private void GeraExcel(GridView grid, String fileName)
        {
            try
            {
                saveFileDialog.FileName = fileName;
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                if (saveFileDialog.ShowDialog() == DialogResult.OK && saveFileDialog.FileName.Length > 0)
                {
                    // ExportToXlsx writes what the view currently shows, including its grouping
                    // and collapse state.
                    grid.ExportToXlsx(saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação",
                        MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }
    }
}
