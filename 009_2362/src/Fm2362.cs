/*
 * Shows a multi-tab report window whose grids are fed by two SQL data sources, and wires its
 * toolbar to whichever tab is selected. The constructor presets both date ranges to the current
 * month. On load, session, user, company and branch values are taken from command-line switches,
 * validated and converted, and the window caption gets company and user text from a database
 * query. Only then are both data sources pointed at one Oracle connection and the filter source
 * filled. The group, ungroup and Excel buttons each map the selected tab to its grid view and call
 * a small helper.
 */
namespace _2362
{
    using ClasseBelvebex;
    using System;
    using System.Windows.Forms;
    using System.ComponentModel;
    using DevExpress.XtraEditors;
    using DevExpress.Utils;
    using Belvebex;
    using DevExpress.XtraPrinting;
    using DevExpress.Export;
    using DevExpress.XtraGrid.Columns;
    using DevExpress.XtraTab;
    using DevExpress.DataAccess.Sql;
    using DevExpress.LookAndFeel;
    using DevExpress.XtraGrid;
    using DevExpress.XtraGrid.Views.Grid;
    using DevExpress.XtraGrid.Views.Grid.ViewInfo;
    using DevExpress.DataAccess.ConnectionParameters;
    using DevExpress.DataAccess.Sql.DataApi;
    using DevExpress.XtraGrid.Views.Base;

    public partial class Fm2362 : Form
    {
        /// <summary>
        /// Defaults used when the matching command-line switch is absent; a bare switch such as
        /// "-s" with nothing after it replaces the default with an empty string.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "23";
        /// <summary>
        /// Shared helper that runs the caption query and supplies the connection string; its Sessao
        /// must be set before either call, which the load handler does.
        /// </summary>
        public ClasseBelvebex Classe = new ClasseBelvebex();
        private int hotTrackRow = int.MinValue;
        /// <summary>
        /// These initial values, not the parsed ones, are what the load handler writes into
        /// BelvebexConecta.Default; they are overwritten with the converted command-line values
        /// later in the same handler.
        /// </summary>
        private int _empresa = 1;
        private int _filial;
        private int _usuario = 0x19;
        /// <summary>
        /// Set from sessaoAmbiente only after the environment check passes, then copied into
        /// Classe.
        /// </summary>
        private string Sessao;

        private IContainer components;
        private PanelControl PainelGrid;
        private SqlDataSource DsFiltro;
        private BindingSource qryClienteBindingSource;
        private BindingSource qryProdutoBindingSource;
        private SaveFileDialog saveFileDialog;
        private DefaultLookAndFeel defaultLookAndFeel1;
        private BindingSource qrySituacaoBindingSource;
        private ContextMenuStrip contextMenuStrip1;
        private SqlDataSource DsGrid;
        private PanelControl panelControl1;
        private XtraTabControl tcRelatorio;
        private XtraTabPage tbRelatorio;
        private GridControl GdMargemContrib;
        private GridView GvMargemContrib;
        private GridColumn colEMPRESA;
        private GridColumn colFILIAL;
        private GridColumn colCONTRATO;
        private GridColumn colCLIENTE;
        private GridColumn colNOME_CLIENTE;
        private GridColumn colPROPOSTA;
        private GridColumn colPEDIDO;
        private GridColumn colDATA_CONTRATO;
        private GridColumn colPRODUTO;
        private GridColumn colVALOR_COMPRA;
        private GridView gridView1;
        private XtraTabPage tbRelatorio2;
        private PanelControl PainelFiltro;
        private LabelControl labelControl8;
        private TextEdit edNexxus;
        private LabelControl labelControl7;
        private TextEdit edContrato;
        private LabelControl labelControl2;
        private TextEdit edPedido;
        private SimpleButton BtExcel;
        private GroupControl GroupData;
        private LabelControl labelControl6;
        private LabelControl labelControl1;
        private DateEdit EdDataFim;
        private DateEdit EdDataIni;
        private SimpleButton BtAgrupar;
        private SimpleButton BtDesagrupar;
        private SimpleButton BtConsulta;
        private LabelControl labelControl5;
        private LabelControl labelControl4;
        private LabelControl labelControl3;
        private LookUpEdit CbSituacao;
        private LookUpEdit CbProduto;
        private LookUpEdit CbCliente;
        private LabelControl labelControl9;
        private LookUpEdit CbTipo;
        private BindingSource qryTipoRelatorioBindingSource;
        private GridColumn colVALOR_RECEITA;
        private GridColumn colTIPO_REGISTRO;
        private GridControl gridControl1;
        private BindingSource qryFaturamentoMesBindingSource;
        private GridView gridView2;
        private GridView gridView3;
        private GridColumn colMES;
        private GridColumn colSIGLA;
        private GridColumn colCLIENTE1;
        private GridColumn colFATURADO;
        private GridColumn colPERCENT;
        private XtraTabPage tbRelatorio3;
        private GridControl gridControl2;
        private BindingSource qryFaturamentoAnualBindingSource;
        private GridView gridView4;
        private GridView gridView5;
        private GridColumn colANO;
        private GridColumn colSIGLA1;
        private GridColumn colCLIENTE2;
        private GridColumn colFATURADO1;
        private GridColumn colPERCENT1;
        private XtraTabPage tbRelatorio4;
        private GridControl gridControl3;
        private BindingSource qryProdutoMesBindingSource;
        private GridView gridView6;
        private GridView gridView7;
        private GridColumn colMES1;
        private GridColumn colPRODUTO1;
        private GridColumn colFATURADO2;
        private GridColumn colPERCENT2;
        private XtraTabPage tbRelatorio5;
        private GridControl gridControl4;
        private BindingSource qryFaturamentoGrupoEconomicoBindingSource;
        private GridView gridView8;
        private GridView gridView9;
        private GridColumn colDESCRICAO;
        private GridColumn colFATURADO3;
        private GridColumn colPERCENT3;
        private LabelControl labelControl10;
        private LookUpEdit CbTipoCusto;
        private BindingSource qryTipoCustoBindingSource;
        private XtraTabPage tbRelatorio6;
        private GridControl gridControl5;
        private GridView gridView10;
        private GridView gridView11;
        private BindingSource qryDespesasMesBindingSource;
        private GridColumn colCUSTO;
        private GridColumn colVALOR;
        private GridColumn colPAGO;
        private GridColumn colPERCENT4;
        private XtraTabPage tbRelatorio7;
        private GridControl gridControl6;
        private GridView gridView12;
        private GridView gridView13;
        private BindingSource qryDespesaContratoBindingSource;
        private GridColumn colCLIENTE3;
        private GridColumn colVALOR1;
        private GridColumn colPERCENT5;
        private SimpleButton simpleButton1;
        private LabelControl labelControl11;
        private LookUpEdit CbClienteFaturar;
        private BindingSource qryClienteFaturarBindingSource;
        private GridColumn colCIDADE;
        private GridColumn colCIDADE1;
        private GridColumn colNOME_CLIENTE1;
        private GridColumn colTIPO_DESPESA;
        private XtraTabPage tbRelatorio8;
        private GridControl gridControl7;
        private BindingSource qryRecebimentoMensalBindingSource;
        private GridView gridView14;
        private GridView gridView15;
        private GridColumn colMES2;
        private GridColumn colSIGLA2;
        private GridColumn colCLIENTE4;
        private GridColumn colCIDADE2;
        private GridColumn colFATURADO4;
        private GridColumn colPERCENT6;
        private GridColumn colCIDADE3;
        private GroupControl groupControl1;
        private LabelControl labelControl12;
        private LabelControl labelControl13;
        private DateEdit EdDataEncFim;
        private DateEdit EdDataEncIni;

        /// <summary>
        /// Besides building the designer controls, presets the issue-date range and the second date
        /// range.
        /// </summary>
        public Fm2362()
        {
            this.InitializeComponent();
            // With one page or none, the tab strip is hidden, since there is nothing to switch
            // between.
            if (this.tcRelatorio.TabPages.Count <= 1)
            {
                this.tcRelatorio.ShowTabHeader = DefaultBoolean.False;
            }
            DateTime today = DateTime.Today;
            // DaysInMonth gives the last day, so in a 30-day month the range runs from day 1 to
            // day 30 of the current month.
            int days = DateTime.DaysInMonth(today.Year, today.Month);
            DateTime inicioMes = new DateTime(today.Year, today.Month, 1);
            DateTime fimMes = new DateTime(today.Year, today.Month, days);
            this.EdDataIni.DateTime = inicioMes;
            this.EdDataFim.DateTime = fimMes;
            this.EdDataEncIni.DateTime = inicioMes;
            // Copies EdDataFim, which was just set to fimMes, so both ranges start out identical.
            this.EdDataEncFim.DateTime = this.EdDataFim.DateTime;
        }

        private void Fm2333_Load(object sender, EventArgs e)
        {
            // The shared connection is set up from the field defaults before the command line is
            // read. The values parsed below are copied only into the local fields and Classe, not
            // back into BelvebexConecta.Default.
            BelvebexConecta.Default.Sessao = this.sessaoAmbiente;
            BelvebexConecta.Default.CodigoUsuario = this._usuario.ToString();
            BelvebexConecta.Default.CodigoEmpresa = this._empresa;
            BelvebexConecta.Default.CodigoFilial = this._filial;
            // Element 0 is normally the executable path; it goes through the same prefix test as
            // the other arguments.
            string[] commandLineArgs = Environment.GetCommandLineArgs();
            // Substring(0, 2) throws on any argument shorter than two characters. The empty catch
            // then ends the whole loop, so switches after such an argument are ignored while those
            // before it keep their values.
            try
            {
                for (int i = 0; i < commandLineArgs.Length; i++)
                {
                    // The first two characters pick the field and the rest is the value, so "-e3"
                    // sets empresaAmbiente to "3". The match is case-sensitive, and when a switch
                    // repeats, the later occurrence wins.
                    if (commandLineArgs[i].Substring(0, 2) == "-s")
                    {
                        this.sessaoAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-u")
                    {
                        this.usuarioAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-e")
                    {
                        this.empresaAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-f")
                    {
                        this.filialAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-p")
                    {
                        this.programaAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                }
            }
            catch
            {
            }
            // The missing-environment message is shown and the load stops before the conversions
            // below.
            if (((this.sessaoAmbiente.Length < 1) || (this.usuarioAmbiente.Length < 1)) || ((this.empresaAmbiente.Length < 1) || (this.filialAmbiente.Length < 1)))
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }
            // A non-numeric company, branch or user value makes Convert.ToInt32 throw
            // FormatException, which this handler does not catch.
            this._empresa = Convert.ToInt32(this.empresaAmbiente);
            this._filial = Convert.ToInt32(this.filialAmbiente);
            this._usuario = Convert.ToInt32(this.usuarioAmbiente);
            this.Sessao = this.sessaoAmbiente;
            this.Classe.Sessao = this.Sessao;
            // The three integers are concatenated straight into the SQL text. The selected text
            // begins with spaces and labels, so appending it to the existing caption reads as a
            // suffix.
            string strSQL = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN " + "  from sist_empresa e, sist_usuario u " + " where e.empresa = " + this._empresa + "   and e.filial = " + this._filial + "   and u.CODIGO = " + this._usuario;
            this.Text += this.Classe.DBRetornaValor(strSQL);
            // One parameters object is shared by both data sources; the provider prefix is
            // prepended to whatever Classe.ConexaoString returns.
            CustomStringConnectionParameters parametrosConexao = new CustomStringConnectionParameters
            {
                ConnectionString = $"XpoProvider=Oracle;{this.Classe.ConexaoString()}"
            };
            this.DsFiltro.ConnectionParameters = parametrosConexao;
            this.DsGrid.ConnectionParameters = parametrosConexao;
            // Only the filter source is filled at load.
            this.DsFiltro.Fill();
        }

        /// <summary>
        /// Picks the grid view whose page TabIndex equals the selected page index, so each page's
        /// TabIndex must match its position in the tab control. The first match wins, and when no
        /// page matches, nothing happens.
        /// </summary>
        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio.TabIndex)
            {
                this.EncolherGrid(this.GvMargemContrib);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio2.TabIndex)
            {
                this.EncolherGrid(this.gridView2);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio3.TabIndex)
            {
                this.EncolherGrid(this.gridView4);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio4.TabIndex)
            {
                this.EncolherGrid(this.gridView6);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio5.TabIndex)
            {
                this.EncolherGrid(this.gridView8);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio6.TabIndex)
            {
                this.EncolherGrid(this.gridView10);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio7.TabIndex)
            {
                this.EncolherGrid(this.gridView12);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio8.TabIndex)
            {
                this.EncolherGrid(this.gridView14);
            }
        }

        /// <summary>
        /// Folds every group row in the given view; on a view with no grouping there are no group
        /// rows to fold.
        /// </summary>
        private void EncolherGrid(GridView grid)
        {
            grid.CollapseAllGroups();
        }

        /// <summary>
        /// Same tab-to-view mapping as BtAgrupar_Click, keyed on each page's TabIndex, but it opens
        /// the groups instead.
        /// </summary>
        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio.TabIndex)
            {
                this.ExpandGrid(this.GvMargemContrib);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio2.TabIndex)
            {
                this.ExpandGrid(this.gridView2);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio3.TabIndex)
            {
                this.ExpandGrid(this.gridView4);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio4.TabIndex)
            {
                this.ExpandGrid(this.gridView6);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio5.TabIndex)
            {
                this.ExpandGrid(this.gridView8);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio6.TabIndex)
            {
                this.ExpandGrid(this.gridView10);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio7.TabIndex)
            {
                this.ExpandGrid(this.gridView12);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio8.TabIndex)
            {
                this.ExpandGrid(this.gridView14);
            }
        }

        /// <summary>
        /// Opens every group row in the given view, the inverse of EncolherGrid.
        /// </summary>
        private void ExpandGrid(GridView grid)
        {
            grid.ExpandAllGroups();
        }

        /// <summary>
        /// Uses the same tab-to-view mapping as the group buttons and passes the page caption along
        /// as the suggested file name.
        /// </summary>
        private void BtExcel_Click(object sender, EventArgs e)
        {
            if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio.TabIndex)
            {
                this.GeraExcel(this.GvMargemContrib, this.tbRelatorio.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio2.TabIndex)
            {
                this.GeraExcel(this.gridView2, this.tbRelatorio2.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio3.TabIndex)
            {
                this.GeraExcel(this.gridView4, this.tbRelatorio3.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio4.TabIndex)
            {
                this.GeraExcel(this.gridView6, this.tbRelatorio4.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio5.TabIndex)
            {
                this.GeraExcel(this.gridView8, this.tbRelatorio5.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio6.TabIndex)
            {
                this.GeraExcel(this.gridView10, this.tbRelatorio6.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio7.TabIndex)
            {
                this.GeraExcel(this.gridView12, this.tbRelatorio7.Text);
            }
            else if (this.tcRelatorio.SelectedTabPageIndex == this.tbRelatorio8.TabIndex)
            {
                this.GeraExcel(this.gridView14, this.tbRelatorio8.Text);
            }
        }

        /// <summary>
        /// Shows the save dialog preset to the caption and an .xlsx filter, then writes the view to
        /// the chosen file.
        /// </summary>
        private void GeraExcel(GridView grid, string fileName)
        {
            try
            {
                this.saveFileDialog.FileName = fileName;
                this.saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                // Cancelling the dialog, or confirming with an empty name, skips the export and
                // shows no message.
                if ((this.saveFileDialog.ShowDialog() == DialogResult.OK) && (this.saveFileDialog.FileName.Length > 0))
                {
                    // Exports the view as it is currently shown in the grid.
                    grid.ExportToXlsx(this.saveFileDialog.FileName);
                    MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
            }
            catch
            {
                // Any exception from the dialog or the export lands here. The message names only
                // folder permission, whatever the actual cause was, and the exception details are
                // discarded.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }
    }
}
