using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Dados;
using Dominio;
using Relatorios;
using DevExpress.XtraSplashScreen;
using DevExpress.XtraPrinting;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraEditors;
using System.Drawing;
using DevExpress.XtraGrid.Columns;
using DevExpress.Data;
using DevExpress.Export;
using DevExpress.XtraGrid.Export;

namespace _2362
{
    public partial class Fm2362 : Form
    {
        /// <summary>
        /// Designer-built layout: DsGrid holds the eight report queries, DsFiltro the lookup lists;
        /// query parameter names and grid column FieldNames must match the stored SQL.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2362));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter10 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter11 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter12 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter13 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter16 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter17 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter18 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter19 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter20 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter21 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter22 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter23 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter24 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter25 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter26 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter27 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter28 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter29 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter30 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter31 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter32 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter33 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter34 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter35 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter36 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter37 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter38 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter39 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter40 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter41 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter42 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter43 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter44 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter45 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter46 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter47 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter48 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter49 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter50 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter51 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter52 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter53 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter54 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter55 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter56 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter57 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter58 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter59 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter60 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter61 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter62 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter63 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter64 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter65 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter66 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter67 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter68 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter69 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter70 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter71 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter72 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter73 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter74 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter75 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter76 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter77 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter78 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter79 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter80 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter81 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter82 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter83 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter84 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter85 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter86 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter87 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter88 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter89 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter90 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter91 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter92 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter93 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter94 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter95 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter96 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter97 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery9 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery10 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery11 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery12 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery13 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery14 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.qrySituacaoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMPRESA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCONTRATO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_CLIENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPROPOSTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPEDIDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CONTRATO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_RECEITA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_REGISTRO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio2 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.qryFaturamentoMesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colMES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSIGLA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFATURADO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView3 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio3 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl2 = new DevExpress.XtraGrid.GridControl();
            this.qryFaturamentoAnualBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView4 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colANO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSIGLA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFATURADO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView5 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio5 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl4 = new DevExpress.XtraGrid.GridControl();
            this.qryFaturamentoGrupoEconomicoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView8 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFATURADO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView9 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio4 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl3 = new DevExpress.XtraGrid.GridControl();
            this.qryProdutoMesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView6 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colMES1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFATURADO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView7 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio8 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl7 = new DevExpress.XtraGrid.GridControl();
            this.qryRecebimentoMensalBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView14 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colMES2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSIGLA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFATURADO4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView15 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio6 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl5 = new DevExpress.XtraGrid.GridControl();
            this.qryDespesasMesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView10 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colTIPO_DESPESA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCUSTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPAGO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView11 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio7 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl6 = new DevExpress.XtraGrid.GridControl();
            this.qryDespesaContratoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView12 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colCLIENTE3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_CLIENTE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView13 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.groupControl1 = new DevExpress.XtraEditors.GroupControl();
            this.labelControl12 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl13 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataEncFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataEncIni = new DevExpress.XtraEditors.DateEdit();
            this.labelControl11 = new DevExpress.XtraEditors.LabelControl();
            this.CbClienteFaturar = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteFaturarBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipoCusto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoCustoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipo = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoRelatorioBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.edNexxus = new DevExpress.XtraEditors.TextEdit();
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.edContrato = new DevExpress.XtraEditors.TextEdit();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.edPedido = new DevExpress.XtraEditors.TextEdit();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbSituacao = new DevExpress.XtraEditors.LookUpEdit();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.qrySituacaoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).BeginInit();
            this.PainelGrid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).BeginInit();
            this.panelControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).BeginInit();
            this.tcRelatorio.SuspendLayout();
            this.tbRelatorio.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            this.tbRelatorio2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoMesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).BeginInit();
            this.tbRelatorio3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoAnualBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).BeginInit();
            this.tbRelatorio5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoGrupoEconomicoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView8)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView9)).BeginInit();
            this.tbRelatorio4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoMesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView7)).BeginInit();
            this.tbRelatorio8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryRecebimentoMensalBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView14)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView15)).BeginInit();
            this.tbRelatorio6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryDespesasMesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView10)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView11)).BeginInit();
            this.tbRelatorio7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryDespesaContratoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView12)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView13)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbClienteFaturar.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteFaturarBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoCusto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoCustoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoRelatorioBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edNexxus.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edContrato.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edPedido.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "203.0.113.10:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery1.Name = "QryMargemContrib";
            queryParameter1.Name = "P_DATA_INI";
            queryParameter1.Type = typeof(System.DateTime);
            queryParameter1.ValueInfo = "2015-08-01";
            queryParameter2.Name = "P_DATA_FIM";
            queryParameter2.Type = typeof(System.DateTime);
            queryParameter2.ValueInfo = "2018-08-29";
            queryParameter3.Name = "P_CLIENTE";
            queryParameter3.Type = typeof(int);
            queryParameter3.ValueInfo = "-1";
            queryParameter4.Name = "P_COD_CLIENTE";
            queryParameter4.Type = typeof(string);
            queryParameter4.ValueInfo = "-1";
            queryParameter5.Name = "P_CONTRATO";
            queryParameter5.Type = typeof(string);
            queryParameter5.ValueInfo = "-1";
            queryParameter6.Name = "P_PEDIDO";
            queryParameter6.Type = typeof(string);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_SITUACAO";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "-1";
            queryParameter8.Name = "P_PRODUTO";
            queryParameter8.Type = typeof(string);
            queryParameter8.ValueInfo = "-1";
            queryParameter9.Name = "P_EMPRESA";
            queryParameter9.Type = typeof(int);
            queryParameter9.ValueInfo = "1";
            queryParameter10.Name = "P_FILIAL";
            queryParameter10.Type = typeof(int);
            queryParameter10.ValueInfo = "0";
            queryParameter11.Name = "P_TIPO_REGISTRO";
            queryParameter11.Type = typeof(string);
            queryParameter11.ValueInfo = "\'-1\'";
            queryParameter12.Name = "P_DATA_ENC_INI";
            queryParameter12.Type = typeof(System.DateTime);
            queryParameter12.ValueInfo = "2018-01-01";
            queryParameter13.Name = "P_DATA_ENC_FIM";
            queryParameter13.Type = typeof(System.DateTime);
            queryParameter13.ValueInfo = "2019-01-01";
            customSqlQuery1.Parameters.Add(queryParameter1);
            customSqlQuery1.Parameters.Add(queryParameter2);
            customSqlQuery1.Parameters.Add(queryParameter3);
            customSqlQuery1.Parameters.Add(queryParameter4);
            customSqlQuery1.Parameters.Add(queryParameter5);
            customSqlQuery1.Parameters.Add(queryParameter6);
            customSqlQuery1.Parameters.Add(queryParameter7);
            customSqlQuery1.Parameters.Add(queryParameter8);
            customSqlQuery1.Parameters.Add(queryParameter9);
            customSqlQuery1.Parameters.Add(queryParameter10);
            customSqlQuery1.Parameters.Add(queryParameter11);
            customSqlQuery1.Parameters.Add(queryParameter12);
            customSqlQuery1.Parameters.Add(queryParameter13);
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            customSqlQuery2.Name = "QryFaturamentoMes";
            queryParameter14.Name = "P_EMPRESA";
            queryParameter14.Type = typeof(int);
            queryParameter14.ValueInfo = "1";
            queryParameter15.Name = "P_FILIAL";
            queryParameter15.Type = typeof(int);
            queryParameter15.ValueInfo = "0";
            queryParameter16.Name = "P_DATA_INI";
            queryParameter16.Type = typeof(System.DateTime);
            queryParameter16.ValueInfo = "2018-03-01";
            queryParameter17.Name = "P_DATA_FIM";
            queryParameter17.Type = typeof(System.DateTime);
            queryParameter17.ValueInfo = "2018-03-31";
            queryParameter18.Name = "P_SITUACAO";
            queryParameter18.Type = typeof(int);
            queryParameter18.ValueInfo = "-1";
            queryParameter19.Name = "P_PEDIDO";
            queryParameter19.Type = typeof(string);
            queryParameter19.ValueInfo = "-1";
            queryParameter20.Name = "P_CONTRATO";
            queryParameter20.Type = typeof(string);
            queryParameter20.ValueInfo = "-1";
            queryParameter21.Name = "P_COD_CLIENTE";
            queryParameter21.Type = typeof(string);
            queryParameter21.ValueInfo = "-1";
            queryParameter22.Name = "P_PRODUTO";
            queryParameter22.Type = typeof(string);
            queryParameter22.ValueInfo = "-1";
            queryParameter23.Name = "P_CLIENTE";
            queryParameter23.Type = typeof(int);
            queryParameter23.ValueInfo = "-1";
            queryParameter24.Name = "P_TIPO_REGISTRO";
            queryParameter24.Type = typeof(string);
            queryParameter24.ValueInfo = "\'-1\'";
            queryParameter25.Name = "P_CLIENTE_FATURA";
            queryParameter25.Type = typeof(string);
            queryParameter25.ValueInfo = "\'-1\'";
            queryParameter26.Name = "P_DATA_ENC_INI";
            queryParameter26.Type = typeof(System.DateTime);
            queryParameter26.ValueInfo = "2018-01-01";
            queryParameter27.Name = "P_DATA_ENC_FIM";
            queryParameter27.Type = typeof(System.DateTime);
            queryParameter27.ValueInfo = "2019-01-01";
            customSqlQuery2.Parameters.Add(queryParameter14);
            customSqlQuery2.Parameters.Add(queryParameter15);
            customSqlQuery2.Parameters.Add(queryParameter16);
            customSqlQuery2.Parameters.Add(queryParameter17);
            customSqlQuery2.Parameters.Add(queryParameter18);
            customSqlQuery2.Parameters.Add(queryParameter19);
            customSqlQuery2.Parameters.Add(queryParameter20);
            customSqlQuery2.Parameters.Add(queryParameter21);
            customSqlQuery2.Parameters.Add(queryParameter22);
            customSqlQuery2.Parameters.Add(queryParameter23);
            customSqlQuery2.Parameters.Add(queryParameter24);
            customSqlQuery2.Parameters.Add(queryParameter25);
            customSqlQuery2.Parameters.Add(queryParameter26);
            customSqlQuery2.Parameters.Add(queryParameter27);
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            customSqlQuery3.Name = "QryFaturamentoAnual";
            queryParameter28.Name = "P_EMPRESA";
            queryParameter28.Type = typeof(int);
            queryParameter28.ValueInfo = "1";
            queryParameter29.Name = "P_FILIAL";
            queryParameter29.Type = typeof(int);
            queryParameter29.ValueInfo = "0";
            queryParameter30.Name = "P_CLIENTE";
            queryParameter30.Type = typeof(int);
            queryParameter30.ValueInfo = "-1";
            queryParameter31.Name = "P_COD_CLIENTE";
            queryParameter31.Type = typeof(string);
            queryParameter32.Name = "P_DATA_INI";
            queryParameter32.Type = typeof(System.DateTime);
            queryParameter32.ValueInfo = "1900-01-01";
            queryParameter33.Name = "P_DATA_FIM";
            queryParameter33.Type = typeof(System.DateTime);
            queryParameter33.ValueInfo = "1900-12-01";
            queryParameter34.Name = "P_SITUACAO";
            queryParameter34.Type = typeof(int);
            queryParameter34.ValueInfo = "-1";
            queryParameter35.Name = "P_PEDIDO";
            queryParameter35.Type = typeof(string);
            queryParameter36.Name = "P_CONTRATO";
            queryParameter36.Type = typeof(string);
            queryParameter37.Name = "P_PRODUTO";
            queryParameter37.Type = typeof(string);
            queryParameter37.ValueInfo = "-1";
            queryParameter38.Name = "P_TIPO_REGISTRO";
            queryParameter38.Type = typeof(string);
            queryParameter38.ValueInfo = "\'-1\'";
            queryParameter39.Name = "P_CLIENTE_FATURA";
            queryParameter39.Type = typeof(string);
            queryParameter39.ValueInfo = "\'-1\'";
            queryParameter40.Name = "P_DATA_ENC_INI";
            queryParameter40.Type = typeof(System.DateTime);
            queryParameter40.ValueInfo = "2018-01-01";
            queryParameter41.Name = "P_DATA_ENC_FIM";
            queryParameter41.Type = typeof(System.DateTime);
            queryParameter41.ValueInfo = "2019-01-01";
            customSqlQuery3.Parameters.Add(queryParameter28);
            customSqlQuery3.Parameters.Add(queryParameter29);
            customSqlQuery3.Parameters.Add(queryParameter30);
            customSqlQuery3.Parameters.Add(queryParameter31);
            customSqlQuery3.Parameters.Add(queryParameter32);
            customSqlQuery3.Parameters.Add(queryParameter33);
            customSqlQuery3.Parameters.Add(queryParameter34);
            customSqlQuery3.Parameters.Add(queryParameter35);
            customSqlQuery3.Parameters.Add(queryParameter36);
            customSqlQuery3.Parameters.Add(queryParameter37);
            customSqlQuery3.Parameters.Add(queryParameter38);
            customSqlQuery3.Parameters.Add(queryParameter39);
            customSqlQuery3.Parameters.Add(queryParameter40);
            customSqlQuery3.Parameters.Add(queryParameter41);
            customSqlQuery3.Sql = resources.GetString("customSqlQuery3.Sql");
            customSqlQuery4.Name = "QryProdutoMes";
            queryParameter42.Name = "P_EMPRESA";
            queryParameter42.Type = typeof(int);
            queryParameter42.ValueInfo = "1";
            queryParameter43.Name = "P_FILIAL";
            queryParameter43.Type = typeof(int);
            queryParameter43.ValueInfo = "0";
            queryParameter44.Name = "P_DATA_INI";
            queryParameter44.Type = typeof(System.DateTime);
            queryParameter44.ValueInfo = "1900-01-01";
            queryParameter45.Name = "P_DATA_FIM";
            queryParameter45.Type = typeof(System.DateTime);
            queryParameter45.ValueInfo = "1900-12-01";
            queryParameter46.Name = "P_PEDIDO";
            queryParameter46.Type = typeof(string);
            queryParameter46.ValueInfo = "-1";
            queryParameter47.Name = "P_CONTRATO";
            queryParameter47.Type = typeof(string);
            queryParameter48.Name = "P_SITUACAO";
            queryParameter48.Type = typeof(int);
            queryParameter48.ValueInfo = "-1";
            queryParameter49.Name = "P_TIPO_REGISTRO";
            queryParameter49.Type = typeof(string);
            queryParameter49.ValueInfo = "\'-1\'";
            queryParameter50.Name = "P_CLIENTE";
            queryParameter50.Type = typeof(int);
            queryParameter50.ValueInfo = "-1";
            queryParameter51.Name = "P_COD_CLIENTE";
            queryParameter51.Type = typeof(string);
            queryParameter52.Name = "P_PRODUTO";
            queryParameter52.Type = typeof(string);
            queryParameter52.ValueInfo = "-1";
            queryParameter53.Name = "P_DATA_ENC_INI";
            queryParameter53.Type = typeof(System.DateTime);
            queryParameter53.ValueInfo = "2018-01-01";
            queryParameter54.Name = "P_DATA_ENC_FIM";
            queryParameter54.Type = typeof(System.DateTime);
            queryParameter54.ValueInfo = "2019-01-01";
            customSqlQuery4.Parameters.Add(queryParameter42);
            customSqlQuery4.Parameters.Add(queryParameter43);
            customSqlQuery4.Parameters.Add(queryParameter44);
            customSqlQuery4.Parameters.Add(queryParameter45);
            customSqlQuery4.Parameters.Add(queryParameter46);
            customSqlQuery4.Parameters.Add(queryParameter47);
            customSqlQuery4.Parameters.Add(queryParameter48);
            customSqlQuery4.Parameters.Add(queryParameter49);
            customSqlQuery4.Parameters.Add(queryParameter50);
            customSqlQuery4.Parameters.Add(queryParameter51);
            customSqlQuery4.Parameters.Add(queryParameter52);
            customSqlQuery4.Parameters.Add(queryParameter53);
            customSqlQuery4.Parameters.Add(queryParameter54);
            customSqlQuery4.Sql = resources.GetString("customSqlQuery4.Sql");
            customSqlQuery5.Name = "QryFaturamentoGrupoEconomico";
            queryParameter55.Name = "P_EMPRESA";
            queryParameter55.Type = typeof(int);
            queryParameter55.ValueInfo = "1";
            queryParameter56.Name = "P_FILIAL";
            queryParameter56.Type = typeof(int);
            queryParameter56.ValueInfo = "0";
            queryParameter57.Name = "P_CLIENTE";
            queryParameter57.Type = typeof(int);
            queryParameter57.ValueInfo = "-1";
            queryParameter58.Name = "P_COD_CLIENTE";
            queryParameter58.Type = typeof(string);
            queryParameter59.Name = "P_CONTRATO";
            queryParameter59.Type = typeof(string);
            queryParameter60.Name = "P_PEDIDO";
            queryParameter60.Type = typeof(string);
            queryParameter60.ValueInfo = "-1";
            queryParameter61.Name = "P_DATA_INI";
            queryParameter61.Type = typeof(System.DateTime);
            queryParameter61.ValueInfo = "1900-01-01";
            queryParameter62.Name = "P_DATA_FIM";
            queryParameter62.Type = typeof(System.DateTime);
            queryParameter62.ValueInfo = "1900-03-01";
            queryParameter63.Name = "P_SITUACAO";
            queryParameter63.Type = typeof(int);
            queryParameter63.ValueInfo = "-1";
            queryParameter64.Name = "P_PRODUTO";
            queryParameter64.Type = typeof(string);
            queryParameter64.ValueInfo = "-1";
            queryParameter65.Name = "P_TIPO_REGISTRO";
            queryParameter65.Type = typeof(string);
            queryParameter65.ValueInfo = "-1";
            queryParameter66.Name = "P_DATA_ENC_INI";
            queryParameter66.Type = typeof(System.DateTime);
            queryParameter66.ValueInfo = "2018-01-01";
            queryParameter67.Name = "P_DATA_ENC_FIM";
            queryParameter67.Type = typeof(System.DateTime);
            queryParameter67.ValueInfo = "2019-01-01";
            customSqlQuery5.Parameters.Add(queryParameter55);
            customSqlQuery5.Parameters.Add(queryParameter56);
            customSqlQuery5.Parameters.Add(queryParameter57);
            customSqlQuery5.Parameters.Add(queryParameter58);
            customSqlQuery5.Parameters.Add(queryParameter59);
            customSqlQuery5.Parameters.Add(queryParameter60);
            customSqlQuery5.Parameters.Add(queryParameter61);
            customSqlQuery5.Parameters.Add(queryParameter62);
            customSqlQuery5.Parameters.Add(queryParameter63);
            customSqlQuery5.Parameters.Add(queryParameter64);
            customSqlQuery5.Parameters.Add(queryParameter65);
            customSqlQuery5.Parameters.Add(queryParameter66);
            customSqlQuery5.Parameters.Add(queryParameter67);
            customSqlQuery5.Sql = resources.GetString("customSqlQuery5.Sql");
            customSqlQuery6.Name = "QryDespesasMes";
            queryParameter68.Name = "P_EMPRESA";
            queryParameter68.Type = typeof(int);
            queryParameter68.ValueInfo = "1";
            queryParameter69.Name = "P_FILIAL";
            queryParameter69.Type = typeof(int);
            queryParameter69.ValueInfo = "0";
            queryParameter70.Name = "P_DATA_INI";
            queryParameter70.Type = typeof(System.DateTime);
            queryParameter70.ValueInfo = "2018-01-01";
            queryParameter71.Name = "P_DATA_FIM";
            queryParameter71.Type = typeof(System.DateTime);
            queryParameter71.ValueInfo = "2018-12-31";
            queryParameter72.Name = "P_FIXO_VARIAVEL";
            queryParameter72.Type = typeof(string);
            queryParameter72.ValueInfo = "\'-1\'";
            customSqlQuery6.Parameters.Add(queryParameter68);
            customSqlQuery6.Parameters.Add(queryParameter69);
            customSqlQuery6.Parameters.Add(queryParameter70);
            customSqlQuery6.Parameters.Add(queryParameter71);
            customSqlQuery6.Parameters.Add(queryParameter72);
            customSqlQuery6.Sql = resources.GetString("customSqlQuery6.Sql");
            customSqlQuery7.Name = "QryDespesaContrato";
            queryParameter73.Name = "P_EMPRESA";
            queryParameter73.Type = typeof(int);
            queryParameter73.ValueInfo = "1";
            queryParameter74.Name = "P_FILIAL";
            queryParameter74.Type = typeof(int);
            queryParameter74.ValueInfo = "0";
            queryParameter75.Name = "P_CLIENTE";
            queryParameter75.Type = typeof(int);
            queryParameter75.ValueInfo = "-1";
            queryParameter76.Name = "P_COD_CLIENTE";
            queryParameter76.Type = typeof(string);
            queryParameter77.Name = "P_SITUACAO";
            queryParameter77.Type = typeof(string);
            queryParameter77.ValueInfo = "-1";
            queryParameter78.Name = "P_DATA_INI";
            queryParameter78.Type = typeof(System.DateTime);
            queryParameter78.ValueInfo = "1753-01-01";
            queryParameter79.Name = "P_DATA_FIM";
            queryParameter79.Type = typeof(System.DateTime);
            queryParameter79.ValueInfo = "1753-01-01";
            queryParameter80.Name = "P_CONTRATO";
            queryParameter80.Type = typeof(string);
            queryParameter81.Name = "P_PEDIDO";
            queryParameter81.Type = typeof(string);
            queryParameter82.Name = "P_DATA_ENC_INI";
            queryParameter82.Type = typeof(System.DateTime);
            queryParameter82.ValueInfo = "2018-01-01";
            queryParameter83.Name = "P_DATA_ENC_FIM";
            queryParameter83.Type = typeof(System.DateTime);
            queryParameter83.ValueInfo = "2019-01-01";
            customSqlQuery7.Parameters.Add(queryParameter73);
            customSqlQuery7.Parameters.Add(queryParameter74);
            customSqlQuery7.Parameters.Add(queryParameter75);
            customSqlQuery7.Parameters.Add(queryParameter76);
            customSqlQuery7.Parameters.Add(queryParameter77);
            customSqlQuery7.Parameters.Add(queryParameter78);
            customSqlQuery7.Parameters.Add(queryParameter79);
            customSqlQuery7.Parameters.Add(queryParameter80);
            customSqlQuery7.Parameters.Add(queryParameter81);
            customSqlQuery7.Parameters.Add(queryParameter82);
            customSqlQuery7.Parameters.Add(queryParameter83);
            customSqlQuery7.Sql = resources.GetString("customSqlQuery7.Sql");
            customSqlQuery8.Name = "QryRecebimentoMensal";
            queryParameter84.Name = "P_EMPRESA";
            queryParameter84.Type = typeof(int);
            queryParameter84.ValueInfo = "1";
            queryParameter85.Name = "P_FILIAL";
            queryParameter85.Type = typeof(int);
            queryParameter85.ValueInfo = "0";
            queryParameter86.Name = "P_DATA_INI";
            queryParameter86.Type = typeof(System.DateTime);
            queryParameter86.ValueInfo = "2018-01-01";
            queryParameter87.Name = "P_DATA_FIM";
            queryParameter87.Type = typeof(System.DateTime);
            queryParameter87.ValueInfo = "2019-02-18";
            queryParameter88.Name = "P_SITUACAO";
            queryParameter88.Type = typeof(string);
            queryParameter88.ValueInfo = "-1";
            queryParameter89.Name = "P_PEDIDO";
            queryParameter89.Type = typeof(int);
            queryParameter89.ValueInfo = "-1";
            queryParameter90.Name = "P_CONTRATO";
            queryParameter90.Type = typeof(int);
            queryParameter90.ValueInfo = "-1";
            queryParameter91.Name = "P_COD_CLIENTE";
            queryParameter91.Type = typeof(int);
            queryParameter91.ValueInfo = "-1";
            queryParameter92.Name = "P_PRODUTO";
            queryParameter92.Type = typeof(int);
            queryParameter92.ValueInfo = "-1";
            queryParameter93.Name = "P_CLIENTE";
            queryParameter93.Type = typeof(string);
            queryParameter93.ValueInfo = "-1";
            queryParameter94.Name = "P_TIPO_REGISTRO";
            queryParameter94.Type = typeof(string);
            queryParameter94.ValueInfo = "-1";
            queryParameter95.Name = "P_CLIENTE_FATURA";
            queryParameter95.Type = typeof(string);
            queryParameter95.ValueInfo = "-1";
            queryParameter96.Name = "P_DATA_ENC_INI";
            queryParameter96.Type = typeof(System.DateTime);
            queryParameter96.ValueInfo = "2018-01-01";
            queryParameter97.Name = "P_DATA_ENC_FIM";
            queryParameter97.Type = typeof(System.DateTime);
            queryParameter97.ValueInfo = "2019-01-01";
            customSqlQuery8.Parameters.Add(queryParameter84);
            customSqlQuery8.Parameters.Add(queryParameter85);
            customSqlQuery8.Parameters.Add(queryParameter86);
            customSqlQuery8.Parameters.Add(queryParameter87);
            customSqlQuery8.Parameters.Add(queryParameter88);
            customSqlQuery8.Parameters.Add(queryParameter89);
            customSqlQuery8.Parameters.Add(queryParameter90);
            customSqlQuery8.Parameters.Add(queryParameter91);
            customSqlQuery8.Parameters.Add(queryParameter92);
            customSqlQuery8.Parameters.Add(queryParameter93);
            customSqlQuery8.Parameters.Add(queryParameter94);
            customSqlQuery8.Parameters.Add(queryParameter95);
            customSqlQuery8.Parameters.Add(queryParameter96);
            customSqlQuery8.Parameters.Add(queryParameter97);
            customSqlQuery8.Sql = resources.GetString("customSqlQuery8.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1,
            customSqlQuery2,
            customSqlQuery3,
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7,
            customSqlQuery8});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
            // 
            // qrySituacaoBindingSource
            // 
            this.qrySituacaoBindingSource.DataMember = "QrySituacao";
            this.qrySituacaoBindingSource.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery9.Name = "QryCliente";
            customSqlQuery9.Sql = resources.GetString("customSqlQuery9.Sql");
            customSqlQuery10.Name = "QryProduto";
            customSqlQuery10.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_ENGE_PRODUTO_CADASTRO\r\n" +
    "WHERE TIPO_PRODUTO = \'V\' \r\n" +
    "UNION ALL\r\n" +
    "SELECT  \'-1\' , \'TODOS\' FROM DUAL\r\n" +
    "ORDER BY PRODUTO\r\n" +
    "";
            customSqlQuery11.Name = "QrySituacao";
            customSqlQuery11.Sql = "SELECT \'ATIVO\' situacao , 1 codigo from dual\r\n" +
    "UNION ALL\r\n" +
    "SELECT \'INATIVO\' situacao, 2 codigo from dual\r\n" +
    "UNION ALL\r\n" +
    "SELECT \'TODOS\' situacao , -1 codigo FROM DUAL\r\n" +
    "ORDER BY 1";
            customSqlQuery12.Name = "QryTipoRelatorio";
            customSqlQuery12.Sql = resources.GetString("customSqlQuery12.Sql");
            customSqlQuery13.Name = "QryTipoCusto";
            customSqlQuery13.Sql = "SELECT \'FIXO\' tipo , \'F\' codigo from dual\r\n" +
    "UNION ALL\r\n" +
    "SELECT \'VARIAVEL\' tipo, \'V\' codigo from dual\r\n" +
    "UNION ALL\r\n" +
    "SELECT \'TODOS\' tipo, \'-1\' codigo from dual\r\n" +
    "\r\n" +
    "\r\n" +
    "";
            customSqlQuery14.Name = "QryClienteFaturar";
            customSqlQuery14.Sql = "SELECT \'Cliente Faturado\' descricao, \'S\' codigo from dual\r\n" +
    "UNION ALL\r\n" +
    "SELECT \'Cliente Projeto\' descricao, \'N\' codigo from dual\r\n" +
    "ORDER BY 1\r\n" +
    "\r\n" +
    "";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery9,
            customSqlQuery10,
            customSqlQuery11,
            customSqlQuery12,
            customSqlQuery13,
            customSqlQuery14});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // qryProdutoBindingSource
            // 
            this.qryProdutoBindingSource.DataMember = "QryProduto";
            this.qryProdutoBindingSource.DataSource = this.DsFiltro;
            // 
            // qryClienteBindingSource
            // 
            this.qryClienteBindingSource.DataMember = "QryCliente";
            this.qryClienteBindingSource.DataSource = this.DsFiltro;
            this.qryClienteBindingSource.CurrentChanged += new System.EventHandler(this.qryClienteBindingSource_CurrentChanged);
            // 
            // PainelGrid
            // 
            this.PainelGrid.Controls.Add(this.panelControl1);
            this.PainelGrid.Controls.Add(this.PainelFiltro);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Location = new System.Drawing.Point(0, 0);
            this.PainelGrid.Margin = new System.Windows.Forms.Padding(4);
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1924, 846);
            this.PainelGrid.TabIndex = 1;
            // 
            // panelControl1
            // 
            this.panelControl1.Controls.Add(this.tcRelatorio);
            this.panelControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelControl1.Location = new System.Drawing.Point(2, 141);
            this.panelControl1.Margin = new System.Windows.Forms.Padding(4);
            this.panelControl1.Name = "panelControl1";
            this.panelControl1.Size = new System.Drawing.Size(1920, 703);
            this.panelControl1.TabIndex = 3;
            // 
            // tcRelatorio
            // 
            this.tcRelatorio.CustomHeaderButtons.AddRange(new DevExpress.XtraTab.Buttons.CustomHeaderButton[] {
            new DevExpress.XtraTab.Buttons.CustomHeaderButton()});
            this.tcRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tcRelatorio.Location = new System.Drawing.Point(2, 2);
            this.tcRelatorio.Margin = new System.Windows.Forms.Padding(4);
            this.tcRelatorio.Name = "tcRelatorio";
            this.tcRelatorio.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Near;
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True;
            this.tcRelatorio.Size = new System.Drawing.Size(1916, 699);
            this.tcRelatorio.TabIndex = 3;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio,
            this.tbRelatorio2,
            this.tbRelatorio3,
            this.tbRelatorio5,
            this.tbRelatorio4,
            this.tbRelatorio8,
            this.tbRelatorio6,
            this.tbRelatorio7});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.GdMargemContrib);
            this.tbRelatorio.Margin = new System.Windows.Forms.Padding(4);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1909, 665);
            this.tbRelatorio.Text = "Contratos";
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataMember = "QryMargemContrib";
            this.GdMargemContrib.DataSource = this.DsGrid;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdMargemContrib.Location = new System.Drawing.Point(0, 0);
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Margin = new System.Windows.Forms.Padding(4);
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1909, 665);
            this.GdMargemContrib.TabIndex = 1;
            this.GdMargemContrib.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvMargemContrib,
            this.gridView1});
            this.GdMargemContrib.Click += new System.EventHandler(this.GdMargemContrib_Click);
            // 
            // GvMargemContrib
            // 
            this.GvMargemContrib.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.GvMargemContrib.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.GvMargemContrib.Appearance.EvenRow.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.EvenRow.Options.UseForeColor = true;
            this.GvMargemContrib.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.GvMargemContrib.Appearance.FocusedRow.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvMargemContrib.Appearance.FooterPanel.Options.UseFont = true;
            this.GvMargemContrib.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.GvMargemContrib.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvMargemContrib.Appearance.GroupFooter.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.GroupFooter.Options.UseFont = true;
            this.GvMargemContrib.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.GvMargemContrib.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.GvMargemContrib.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.GvMargemContrib.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvMargemContrib.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvMargemContrib.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.GvMargemContrib.Appearance.OddRow.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.GvMargemContrib.Appearance.SelectedRow.Options.UseBackColor = true;
            this.GvMargemContrib.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colEMPRESA,
            this.colFILIAL,
            this.colCONTRATO,
            this.colCLIENTE,
            this.colNOME_CLIENTE,
            this.colPROPOSTA,
            this.colPEDIDO,
            this.colDATA_CONTRATO,
            this.colPRODUTO,
            this.colVALOR_COMPRA,
            this.colVALOR_RECEITA,
            this.colTIPO_REGISTRO});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupCount = 2;
            this.GvMargemContrib.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", this.colVALOR_COMPRA, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_RECEITA", this.colVALOR_RECEITA, "{0:c2}")});
            this.GvMargemContrib.Name = "GvMargemContrib";
            this.GvMargemContrib.OptionsBehavior.Editable = false;
            this.GvMargemContrib.OptionsPrint.EnableAppearanceEvenRow = true;
            this.GvMargemContrib.OptionsPrint.EnableAppearanceOddRow = true;
            this.GvMargemContrib.OptionsPrint.UsePrintStyles = false;
            this.GvMargemContrib.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.GvMargemContrib.OptionsSelection.MultiSelect = true;
            this.GvMargemContrib.OptionsView.ColumnAutoWidth = false;
            this.GvMargemContrib.OptionsView.EnableAppearanceEvenRow = true;
            this.GvMargemContrib.OptionsView.ShowFooter = true;
            this.GvMargemContrib.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_CLIENTE, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colPROPOSTA, DevExpress.Data.ColumnSortOrder.Ascending)});
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colEMPRESA
            // 
            this.colEMPRESA.Caption = "Empresa";
            this.colEMPRESA.FieldName = "EMPRESA";
            this.colEMPRESA.Name = "colEMPRESA";
            this.colEMPRESA.Visible = true;
            this.colEMPRESA.VisibleIndex = 0;
            this.colEMPRESA.Width = 72;
            // 
            // colFILIAL
            // 
            this.colFILIAL.Caption = "Filial";
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 1;
            this.colFILIAL.Width = 40;
            // 
            // colCONTRATO
            // 
            this.colCONTRATO.Caption = "Contrato";
            this.colCONTRATO.FieldName = "CONTRATO";
            this.colCONTRATO.Name = "colCONTRATO";
            this.colCONTRATO.Visible = true;
            this.colCONTRATO.VisibleIndex = 2;
            this.colCONTRATO.Width = 107;
            // 
            // colCLIENTE
            // 
            this.colCLIENTE.Caption = "Cliente";
            this.colCLIENTE.FieldName = "CLIENTE";
            this.colCLIENTE.Name = "colCLIENTE";
            this.colCLIENTE.Visible = true;
            this.colCLIENTE.VisibleIndex = 3;
            this.colCLIENTE.Width = 117;
            // 
            // colNOME_CLIENTE
            // 
            this.colNOME_CLIENTE.Caption = "Nome Cliente";
            this.colNOME_CLIENTE.FieldName = "NOME_CLIENTE";
            this.colNOME_CLIENTE.Name = "colNOME_CLIENTE";
            this.colNOME_CLIENTE.Visible = true;
            this.colNOME_CLIENTE.VisibleIndex = 4;
            this.colNOME_CLIENTE.Width = 378;
            // 
            // colPROPOSTA
            // 
            this.colPROPOSTA.Caption = "Proposta";
            this.colPROPOSTA.FieldName = "PROPOSTA";
            this.colPROPOSTA.Name = "colPROPOSTA";
            this.colPROPOSTA.Visible = true;
            this.colPROPOSTA.VisibleIndex = 5;
            this.colPROPOSTA.Width = 177;
            // 
            // colPEDIDO
            // 
            this.colPEDIDO.Caption = "Pedido";
            this.colPEDIDO.FieldName = "PEDIDO";
            this.colPEDIDO.Name = "colPEDIDO";
            this.colPEDIDO.Visible = true;
            this.colPEDIDO.VisibleIndex = 4;
            this.colPEDIDO.Width = 138;
            // 
            // colDATA_CONTRATO
            // 
            this.colDATA_CONTRATO.Caption = "Data Contrato";
            this.colDATA_CONTRATO.FieldName = "DATA_CONTRATO";
            this.colDATA_CONTRATO.Name = "colDATA_CONTRATO";
            this.colDATA_CONTRATO.Visible = true;
            this.colDATA_CONTRATO.VisibleIndex = 5;
            this.colDATA_CONTRATO.Width = 137;
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.Caption = "Produto";
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 6;
            this.colPRODUTO.Width = 123;
            // 
            // colVALOR_COMPRA
            // 
            this.colVALOR_COMPRA.Caption = "Valor Compra";
            this.colVALOR_COMPRA.DisplayFormat.FormatString = "C2";
            this.colVALOR_COMPRA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA.Name = "colVALOR_COMPRA";
            this.colVALOR_COMPRA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:C2}")});
            this.colVALOR_COMPRA.Visible = true;
            this.colVALOR_COMPRA.VisibleIndex = 7;
            this.colVALOR_COMPRA.Width = 123;
            // 
            // colVALOR_RECEITA
            // 
            this.colVALOR_RECEITA.Caption = "Valor Venda";
            this.colVALOR_RECEITA.DisplayFormat.FormatString = "c2";
            this.colVALOR_RECEITA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_RECEITA.FieldName = "VALOR_RECEITA";
            this.colVALOR_RECEITA.Name = "colVALOR_RECEITA";
            this.colVALOR_RECEITA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_RECEITA", "{0:C2}")});
            this.colVALOR_RECEITA.Visible = true;
            this.colVALOR_RECEITA.VisibleIndex = 8;
            this.colVALOR_RECEITA.Width = 108;
            // 
            // colTIPO_REGISTRO
            // 
            this.colTIPO_REGISTRO.Caption = "Tipo Contrato";
            this.colTIPO_REGISTRO.FieldName = "TIPO_REGISTRO";
            this.colTIPO_REGISTRO.Name = "colTIPO_REGISTRO";
            this.colTIPO_REGISTRO.Visible = true;
            this.colTIPO_REGISTRO.VisibleIndex = 9;
            this.colTIPO_REGISTRO.Width = 258;
            // 
            // gridView1
            // 
            this.gridView1.GridControl = this.GdMargemContrib;
            this.gridView1.Name = "gridView1";
            // 
            // tbRelatorio2
            // 
            this.tbRelatorio2.Controls.Add(this.gridControl1);
            this.tbRelatorio2.Margin = new System.Windows.Forms.Padding(4);
            this.tbRelatorio2.Name = "tbRelatorio2";
            this.tbRelatorio2.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio2.Text = "Relatório de Faturamento Mensal";
            // 
            // gridControl1
            // 
            this.gridControl1.DataSource = this.qryFaturamentoMesBindingSource;
            this.gridControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl1.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl1.Location = new System.Drawing.Point(0, 0);
            this.gridControl1.MainView = this.gridView2;
            this.gridControl1.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.Size = new System.Drawing.Size(1906, 663);
            this.gridControl1.TabIndex = 2;
            this.gridControl1.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView2,
            this.gridView3});
            // 
            // qryFaturamentoMesBindingSource
            // 
            this.qryFaturamentoMesBindingSource.DataMember = "QryFaturamentoMes";
            this.qryFaturamentoMesBindingSource.DataSource = this.DsGrid;
            // 
            // gridView2
            // 
            this.gridView2.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView2.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView2.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView2.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView2.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView2.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView2.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView2.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView2.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView2.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView2.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView2.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView2.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView2.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView2.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView2.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView2.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView2.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView2.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView2.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView2.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView2.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colMES,
            this.colSIGLA,
            this.colCLIENTE1,
            this.colCIDADE,
            this.colFATURADO,
            this.colPERCENT});
            this.gridView2.GridControl = this.gridControl1;
            this.gridView2.GroupCount = 1;
            this.gridView2.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", this.colFATURADO, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT, "")});
            this.gridView2.Name = "gridView2";
            this.gridView2.OptionsBehavior.Editable = false;
            this.gridView2.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView2.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView2.OptionsPrint.UsePrintStyles = false;
            this.gridView2.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView2.OptionsSelection.MultiSelect = true;
            this.gridView2.OptionsView.ColumnAutoWidth = false;
            this.gridView2.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView2.OptionsView.ShowFooter = true;
            this.gridView2.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colMES, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colMES
            // 
            this.colMES.Caption = "Mês/Ano";
            this.colMES.FieldName = "MES";
            this.colMES.Name = "colMES";
            this.colMES.Visible = true;
            this.colMES.VisibleIndex = 0;
            // 
            // colSIGLA
            // 
            this.colSIGLA.Caption = "Sigla";
            this.colSIGLA.FieldName = "SIGLA";
            this.colSIGLA.Name = "colSIGLA";
            this.colSIGLA.Visible = true;
            this.colSIGLA.VisibleIndex = 0;
            this.colSIGLA.Width = 113;
            // 
            // colCLIENTE1
            // 
            this.colCLIENTE1.Caption = "Cliente";
            this.colCLIENTE1.FieldName = "CLIENTE";
            this.colCLIENTE1.Name = "colCLIENTE1";
            this.colCLIENTE1.Visible = true;
            this.colCLIENTE1.VisibleIndex = 1;
            this.colCLIENTE1.Width = 531;
            // 
            // colCIDADE
            // 
            this.colCIDADE.Caption = "Cidade";
            this.colCIDADE.FieldName = "CIDADE";
            this.colCIDADE.Name = "colCIDADE";
            this.colCIDADE.Visible = true;
            this.colCIDADE.VisibleIndex = 2;
            this.colCIDADE.Width = 280;
            // 
            // colFATURADO
            // 
            this.colFATURADO.Caption = "Faturado";
            this.colFATURADO.DisplayFormat.FormatString = "{0:c2}";
            this.colFATURADO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colFATURADO.FieldName = "FATURADO";
            this.colFATURADO.Name = "colFATURADO";
            this.colFATURADO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", "{0:c2}")});
            this.colFATURADO.Visible = true;
            this.colFATURADO.VisibleIndex = 3;
            this.colFATURADO.Width = 135;
            // 
            // colPERCENT
            // 
            this.colPERCENT.Caption = "%";
            this.colPERCENT.FieldName = "PERCENT";
            this.colPERCENT.Name = "colPERCENT";
            this.colPERCENT.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT.Visible = true;
            this.colPERCENT.VisibleIndex = 4;
            // 
            // gridView3
            // 
            this.gridView3.GridControl = this.gridControl1;
            this.gridView3.Name = "gridView3";
            // 
            // tbRelatorio3
            // 
            this.tbRelatorio3.Controls.Add(this.gridControl2);
            this.tbRelatorio3.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.tbRelatorio3.Name = "tbRelatorio3";
            this.tbRelatorio3.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio3.Text = "Relatório de Faturamento Anual";
            // 
            // gridControl2
            // 
            this.gridControl2.DataSource = this.qryFaturamentoAnualBindingSource;
            this.gridControl2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl2.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl2.Location = new System.Drawing.Point(0, 0);
            this.gridControl2.MainView = this.gridView4;
            this.gridControl2.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl2.Name = "gridControl2";
            this.gridControl2.Size = new System.Drawing.Size(1906, 663);
            this.gridControl2.TabIndex = 3;
            this.gridControl2.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView4,
            this.gridView5});
            this.gridControl2.Click += new System.EventHandler(this.gridControl2_Click);
            // 
            // qryFaturamentoAnualBindingSource
            // 
            this.qryFaturamentoAnualBindingSource.DataMember = "QryFaturamentoAnual";
            this.qryFaturamentoAnualBindingSource.DataSource = this.DsGrid;
            // 
            // gridView4
            // 
            this.gridView4.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView4.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView4.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView4.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView4.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView4.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView4.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView4.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView4.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView4.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView4.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView4.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView4.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView4.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView4.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView4.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView4.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView4.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView4.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView4.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView4.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView4.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colANO,
            this.colSIGLA1,
            this.colCLIENTE2,
            this.colCIDADE1,
            this.colFATURADO1,
            this.colPERCENT1});
            this.gridView4.GridControl = this.gridControl2;
            this.gridView4.GroupCount = 1;
            this.gridView4.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", this.colFATURADO1, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT1, "")});
            this.gridView4.Name = "gridView4";
            this.gridView4.OptionsBehavior.Editable = false;
            this.gridView4.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView4.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView4.OptionsPrint.UsePrintStyles = false;
            this.gridView4.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView4.OptionsSelection.MultiSelect = true;
            this.gridView4.OptionsView.ColumnAutoWidth = false;
            this.gridView4.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView4.OptionsView.ShowFooter = true;
            this.gridView4.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colANO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colCLIENTE2, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colANO
            // 
            this.colANO.Caption = "Ano";
            this.colANO.FieldName = "ANO";
            this.colANO.Name = "colANO";
            this.colANO.Visible = true;
            this.colANO.VisibleIndex = 0;
            // 
            // colSIGLA1
            // 
            this.colSIGLA1.Caption = "Sigla";
            this.colSIGLA1.FieldName = "SIGLA";
            this.colSIGLA1.Name = "colSIGLA1";
            this.colSIGLA1.Visible = true;
            this.colSIGLA1.VisibleIndex = 0;
            // 
            // colCLIENTE2
            // 
            this.colCLIENTE2.Caption = "Cliente";
            this.colCLIENTE2.FieldName = "CLIENTE";
            this.colCLIENTE2.Name = "colCLIENTE2";
            this.colCLIENTE2.Visible = true;
            this.colCLIENTE2.VisibleIndex = 1;
            this.colCLIENTE2.Width = 616;
            // 
            // colCIDADE1
            // 
            this.colCIDADE1.Caption = "Cidade";
            this.colCIDADE1.FieldName = "CIDADE";
            this.colCIDADE1.Name = "colCIDADE1";
            this.colCIDADE1.Visible = true;
            this.colCIDADE1.VisibleIndex = 2;
            this.colCIDADE1.Width = 275;
            // 
            // colFATURADO1
            // 
            this.colFATURADO1.Caption = "Faturado";
            this.colFATURADO1.DisplayFormat.FormatString = "{0:c2}";
            this.colFATURADO1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colFATURADO1.FieldName = "FATURADO";
            this.colFATURADO1.Name = "colFATURADO1";
            this.colFATURADO1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", "{0:c2}")});
            this.colFATURADO1.Visible = true;
            this.colFATURADO1.VisibleIndex = 3;
            this.colFATURADO1.Width = 137;
            // 
            // colPERCENT1
            // 
            this.colPERCENT1.Caption = "%";
            this.colPERCENT1.FieldName = "PERCENT";
            this.colPERCENT1.Name = "colPERCENT1";
            this.colPERCENT1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT1.Visible = true;
            this.colPERCENT1.VisibleIndex = 4;
            // 
            // gridView5
            // 
            this.gridView5.GridControl = this.gridControl2;
            this.gridView5.Name = "gridView5";
            // 
            // tbRelatorio5
            // 
            this.tbRelatorio5.Controls.Add(this.gridControl4);
            this.tbRelatorio5.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.tbRelatorio5.Name = "tbRelatorio5";
            this.tbRelatorio5.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio5.Text = "Relatório de Faturamento Grupo Econômico";
            // 
            // gridControl4
            // 
            this.gridControl4.DataSource = this.qryFaturamentoGrupoEconomicoBindingSource;
            this.gridControl4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl4.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl4.Location = new System.Drawing.Point(0, 0);
            this.gridControl4.MainView = this.gridView8;
            this.gridControl4.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl4.Name = "gridControl4";
            this.gridControl4.Size = new System.Drawing.Size(1906, 663);
            this.gridControl4.TabIndex = 5;
            this.gridControl4.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView8,
            this.gridView9});
            // 
            // qryFaturamentoGrupoEconomicoBindingSource
            // 
            this.qryFaturamentoGrupoEconomicoBindingSource.DataMember = "QryFaturamentoGrupoEconomico";
            this.qryFaturamentoGrupoEconomicoBindingSource.DataSource = this.DsGrid;
            // 
            // gridView8
            // 
            this.gridView8.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView8.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView8.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView8.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView8.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView8.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView8.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView8.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView8.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView8.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView8.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView8.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView8.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView8.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView8.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView8.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView8.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView8.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView8.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView8.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView8.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView8.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colDESCRICAO,
            this.colFATURADO3,
            this.colPERCENT3});
            this.gridView8.GridControl = this.gridControl4;
            this.gridView8.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT3, ""),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", this.colFATURADO3, "{0:c2}")});
            this.gridView8.Name = "gridView8";
            this.gridView8.OptionsBehavior.Editable = false;
            this.gridView8.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView8.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView8.OptionsPrint.UsePrintStyles = false;
            this.gridView8.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView8.OptionsSelection.MultiSelect = true;
            this.gridView8.OptionsView.ColumnAutoWidth = false;
            this.gridView8.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView8.OptionsView.ShowFooter = true;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "Grupo";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 0;
            this.colDESCRICAO.Width = 441;
            // 
            // colFATURADO3
            // 
            this.colFATURADO3.Caption = "Faturado";
            this.colFATURADO3.DisplayFormat.FormatString = "{0:c2}";
            this.colFATURADO3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colFATURADO3.FieldName = "FATURADO";
            this.colFATURADO3.Name = "colFATURADO3";
            this.colFATURADO3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", "{0:c2}")});
            this.colFATURADO3.Visible = true;
            this.colFATURADO3.VisibleIndex = 1;
            this.colFATURADO3.Width = 139;
            // 
            // colPERCENT3
            // 
            this.colPERCENT3.Caption = "%";
            this.colPERCENT3.FieldName = "PERCENT";
            this.colPERCENT3.Name = "colPERCENT3";
            this.colPERCENT3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT3.Visible = true;
            this.colPERCENT3.VisibleIndex = 2;
            // 
            // gridView9
            // 
            this.gridView9.GridControl = this.gridControl4;
            this.gridView9.Name = "gridView9";
            // 
            // tbRelatorio4
            // 
            this.tbRelatorio4.Controls.Add(this.gridControl3);
            this.tbRelatorio4.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.tbRelatorio4.Name = "tbRelatorio4";
            this.tbRelatorio4.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio4.Text = "Relatório de Faturamento Produto Mensal";
            // 
            // gridControl3
            // 
            this.gridControl3.DataSource = this.qryProdutoMesBindingSource;
            this.gridControl3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl3.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl3.Location = new System.Drawing.Point(0, 0);
            this.gridControl3.MainView = this.gridView6;
            this.gridControl3.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl3.Name = "gridControl3";
            this.gridControl3.Size = new System.Drawing.Size(1906, 663);
            this.gridControl3.TabIndex = 4;
            this.gridControl3.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView6,
            this.gridView7});
            // 
            // qryProdutoMesBindingSource
            // 
            this.qryProdutoMesBindingSource.DataMember = "QryProdutoMes";
            this.qryProdutoMesBindingSource.DataSource = this.DsGrid;
            // 
            // gridView6
            // 
            this.gridView6.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView6.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView6.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView6.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView6.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView6.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView6.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView6.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView6.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView6.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView6.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView6.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView6.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView6.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView6.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView6.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView6.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView6.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView6.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView6.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView6.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView6.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colMES1,
            this.colPRODUTO1,
            this.colFATURADO2,
            this.colPERCENT2});
            this.gridView6.GridControl = this.gridControl3;
            this.gridView6.GroupCount = 1;
            this.gridView6.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", this.colFATURADO2, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT2, "")});
            this.gridView6.Name = "gridView6";
            this.gridView6.OptionsBehavior.Editable = false;
            this.gridView6.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView6.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView6.OptionsPrint.UsePrintStyles = false;
            this.gridView6.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView6.OptionsSelection.MultiSelect = true;
            this.gridView6.OptionsView.ColumnAutoWidth = false;
            this.gridView6.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView6.OptionsView.ShowFooter = true;
            this.gridView6.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colMES1, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colMES1
            // 
            this.colMES1.Caption = "Mês/Ano";
            this.colMES1.FieldName = "MES";
            this.colMES1.Name = "colMES1";
            this.colMES1.Visible = true;
            this.colMES1.VisibleIndex = 0;
            // 
            // colPRODUTO1
            // 
            this.colPRODUTO1.Caption = "Produto";
            this.colPRODUTO1.FieldName = "PRODUTO";
            this.colPRODUTO1.Name = "colPRODUTO1";
            this.colPRODUTO1.Visible = true;
            this.colPRODUTO1.VisibleIndex = 0;
            this.colPRODUTO1.Width = 575;
            // 
            // colFATURADO2
            // 
            this.colFATURADO2.Caption = "Faturado";
            this.colFATURADO2.DisplayFormat.FormatString = "{0:c2}";
            this.colFATURADO2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colFATURADO2.FieldName = "FATURADO";
            this.colFATURADO2.Name = "colFATURADO2";
            this.colFATURADO2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", "{0:c2}")});
            this.colFATURADO2.Visible = true;
            this.colFATURADO2.VisibleIndex = 1;
            this.colFATURADO2.Width = 149;
            // 
            // colPERCENT2
            // 
            this.colPERCENT2.Caption = "%";
            this.colPERCENT2.FieldName = "PERCENT";
            this.colPERCENT2.Name = "colPERCENT2";
            this.colPERCENT2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT2.Visible = true;
            this.colPERCENT2.VisibleIndex = 2;
            this.colPERCENT2.Width = 95;
            // 
            // gridView7
            // 
            this.gridView7.GridControl = this.gridControl3;
            this.gridView7.Name = "gridView7";
            // 
            // tbRelatorio8
            // 
            this.tbRelatorio8.Controls.Add(this.gridControl7);
            this.tbRelatorio8.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.tbRelatorio8.Name = "tbRelatorio8";
            this.tbRelatorio8.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio8.Text = "Relatório de Recebimento Mensal";
            // 
            // gridControl7
            // 
            this.gridControl7.DataSource = this.qryRecebimentoMensalBindingSource;
            this.gridControl7.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl7.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl7.Location = new System.Drawing.Point(0, 0);
            this.gridControl7.MainView = this.gridView14;
            this.gridControl7.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl7.Name = "gridControl7";
            this.gridControl7.Size = new System.Drawing.Size(1906, 663);
            this.gridControl7.TabIndex = 3;
            this.gridControl7.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView14,
            this.gridView15});
            // 
            // qryRecebimentoMensalBindingSource
            // 
            this.qryRecebimentoMensalBindingSource.DataMember = "QryRecebimentoMensal";
            this.qryRecebimentoMensalBindingSource.DataSource = this.DsGrid;
            // 
            // gridView14
            // 
            this.gridView14.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView14.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView14.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView14.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView14.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView14.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView14.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView14.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView14.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView14.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView14.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView14.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView14.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView14.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView14.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView14.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView14.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView14.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView14.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView14.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView14.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView14.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colMES2,
            this.colSIGLA2,
            this.colCLIENTE4,
            this.colCIDADE2,
            this.colFATURADO4,
            this.colPERCENT6});
            this.gridView14.GridControl = this.gridControl7;
            this.gridView14.GroupCount = 1;
            this.gridView14.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", this.colFATURADO4, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT6, "")});
            this.gridView14.Name = "gridView14";
            this.gridView14.OptionsBehavior.Editable = false;
            this.gridView14.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView14.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView14.OptionsPrint.UsePrintStyles = false;
            this.gridView14.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView14.OptionsSelection.MultiSelect = true;
            this.gridView14.OptionsView.ColumnAutoWidth = false;
            this.gridView14.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView14.OptionsView.ShowFooter = true;
            this.gridView14.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colMES2, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colMES2
            // 
            this.colMES2.Caption = "Mês/Ano";
            this.colMES2.FieldName = "MES";
            this.colMES2.Name = "colMES2";
            this.colMES2.Visible = true;
            this.colMES2.VisibleIndex = 0;
            // 
            // colSIGLA2
            // 
            this.colSIGLA2.Caption = "Sigla";
            this.colSIGLA2.FieldName = "SIGLA";
            this.colSIGLA2.Name = "colSIGLA2";
            this.colSIGLA2.Visible = true;
            this.colSIGLA2.VisibleIndex = 0;
            this.colSIGLA2.Width = 113;
            // 
            // colCLIENTE4
            // 
            this.colCLIENTE4.Caption = "Cliente";
            this.colCLIENTE4.FieldName = "CLIENTE";
            this.colCLIENTE4.Name = "colCLIENTE4";
            this.colCLIENTE4.Visible = true;
            this.colCLIENTE4.VisibleIndex = 1;
            this.colCLIENTE4.Width = 453;
            // 
            // colCIDADE2
            // 
            this.colCIDADE2.Caption = "Cidade";
            this.colCIDADE2.FieldName = "CIDADE";
            this.colCIDADE2.Name = "colCIDADE2";
            this.colCIDADE2.Visible = true;
            this.colCIDADE2.VisibleIndex = 2;
            this.colCIDADE2.Width = 289;
            // 
            // colFATURADO4
            // 
            this.colFATURADO4.Caption = "Recebido";
            this.colFATURADO4.FieldName = "FATURADO";
            this.colFATURADO4.Name = "colFATURADO4";
            this.colFATURADO4.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", "{0:c2}")});
            this.colFATURADO4.Visible = true;
            this.colFATURADO4.VisibleIndex = 3;
            this.colFATURADO4.Width = 132;
            // 
            // colPERCENT6
            // 
            this.colPERCENT6.Caption = "%";
            this.colPERCENT6.FieldName = "PERCENT";
            this.colPERCENT6.Name = "colPERCENT6";
            this.colPERCENT6.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT6.Visible = true;
            this.colPERCENT6.VisibleIndex = 4;
            // 
            // gridView15
            // 
            this.gridView15.GridControl = this.gridControl7;
            this.gridView15.Name = "gridView15";
            // 
            // tbRelatorio6
            // 
            this.tbRelatorio6.Controls.Add(this.gridControl5);
            this.tbRelatorio6.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.tbRelatorio6.Name = "tbRelatorio6";
            this.tbRelatorio6.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio6.Text = "Relatório Despesas";
            // 
            // gridControl5
            // 
            this.gridControl5.DataSource = this.qryDespesasMesBindingSource;
            this.gridControl5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl5.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl5.Location = new System.Drawing.Point(0, 0);
            this.gridControl5.MainView = this.gridView10;
            this.gridControl5.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl5.Name = "gridControl5";
            this.gridControl5.Size = new System.Drawing.Size(1906, 663);
            this.gridControl5.TabIndex = 5;
            this.gridControl5.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView10,
            this.gridView11});
            // 
            // qryDespesasMesBindingSource
            // 
            this.qryDespesasMesBindingSource.DataMember = "QryDespesasMes";
            this.qryDespesasMesBindingSource.DataSource = this.DsGrid;
            // 
            // gridView10
            // 
            this.gridView10.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView10.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView10.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView10.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView10.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView10.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView10.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView10.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView10.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView10.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView10.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView10.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView10.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView10.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView10.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView10.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView10.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView10.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView10.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView10.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView10.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView10.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colTIPO_DESPESA,
            this.colCUSTO,
            this.colVALOR,
            this.colPAGO,
            this.colPERCENT4});
            this.gridView10.GridControl = this.gridControl5;
            this.gridView10.GroupCount = 1;
            this.gridView10.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR", this.colVALOR, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PAGO", this.colPAGO, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT4, "")});
            this.gridView10.Name = "gridView10";
            this.gridView10.OptionsBehavior.Editable = false;
            this.gridView10.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView10.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView10.OptionsPrint.UsePrintStyles = false;
            this.gridView10.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView10.OptionsSelection.MultiSelect = true;
            this.gridView10.OptionsView.ColumnAutoWidth = false;
            this.gridView10.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView10.OptionsView.ShowFooter = true;
            this.gridView10.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colTIPO_DESPESA, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colTIPO_DESPESA
            // 
            this.colTIPO_DESPESA.Caption = "Tipo Despesa";
            this.colTIPO_DESPESA.FieldName = "TIPO_DESPESA";
            this.colTIPO_DESPESA.Name = "colTIPO_DESPESA";
            this.colTIPO_DESPESA.Visible = true;
            this.colTIPO_DESPESA.VisibleIndex = 0;
            // 
            // colCUSTO
            // 
            this.colCUSTO.Caption = "Custo";
            this.colCUSTO.FieldName = "CUSTO";
            this.colCUSTO.Name = "colCUSTO";
            this.colCUSTO.Visible = true;
            this.colCUSTO.VisibleIndex = 0;
            this.colCUSTO.Width = 541;
            // 
            // colVALOR
            // 
            this.colVALOR.Caption = "Valor";
            this.colVALOR.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR.FieldName = "VALOR";
            this.colVALOR.Name = "colVALOR";
            this.colVALOR.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR", "{0:c2}")});
            this.colVALOR.Visible = true;
            this.colVALOR.VisibleIndex = 1;
            this.colVALOR.Width = 140;
            // 
            // colPAGO
            // 
            this.colPAGO.Caption = "Pago";
            this.colPAGO.DisplayFormat.FormatString = "{0:c2}";
            this.colPAGO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPAGO.FieldName = "PAGO";
            this.colPAGO.Name = "colPAGO";
            this.colPAGO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PAGO", "{0:c2}")});
            this.colPAGO.Visible = true;
            this.colPAGO.VisibleIndex = 2;
            this.colPAGO.Width = 144;
            // 
            // colPERCENT4
            // 
            this.colPERCENT4.Caption = "%";
            this.colPERCENT4.FieldName = "PERCENT";
            this.colPERCENT4.Name = "colPERCENT4";
            this.colPERCENT4.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT4.Visible = true;
            this.colPERCENT4.VisibleIndex = 3;
            // 
            // gridView11
            // 
            this.gridView11.GridControl = this.gridControl5;
            this.gridView11.Name = "gridView11";
            // 
            // tbRelatorio7
            // 
            this.tbRelatorio7.Controls.Add(this.gridControl6);
            this.tbRelatorio7.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.tbRelatorio7.Name = "tbRelatorio7";
            this.tbRelatorio7.Size = new System.Drawing.Size(1906, 663);
            this.tbRelatorio7.Text = "Relatório de Despesas de Contrato";
            // 
            // gridControl6
            // 
            this.gridControl6.DataSource = this.qryDespesaContratoBindingSource;
            this.gridControl6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl6.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl6.Location = new System.Drawing.Point(0, 0);
            this.gridControl6.MainView = this.gridView12;
            this.gridControl6.Margin = new System.Windows.Forms.Padding(4);
            this.gridControl6.Name = "gridControl6";
            this.gridControl6.Size = new System.Drawing.Size(1906, 663);
            this.gridControl6.TabIndex = 6;
            this.gridControl6.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView12,
            this.gridView13});
            // 
            // qryDespesaContratoBindingSource
            // 
            this.qryDespesaContratoBindingSource.DataMember = "QryDespesaContrato";
            this.qryDespesaContratoBindingSource.DataSource = this.DsGrid;
            // 
            // gridView12
            // 
            this.gridView12.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView12.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.gridView12.Appearance.EvenRow.Options.UseBackColor = true;
            this.gridView12.Appearance.EvenRow.Options.UseForeColor = true;
            this.gridView12.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView12.Appearance.FocusedRow.Options.UseBackColor = true;
            this.gridView12.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView12.Appearance.FooterPanel.Options.UseFont = true;
            this.gridView12.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.gridView12.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gridView12.Appearance.GroupFooter.Options.UseBackColor = true;
            this.gridView12.Appearance.GroupFooter.Options.UseFont = true;
            this.gridView12.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.gridView12.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.gridView12.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.gridView12.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gridView12.Appearance.GroupRow.Options.UseForeColor = true;
            this.gridView12.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.gridView12.Appearance.OddRow.Options.UseBackColor = true;
            this.gridView12.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.gridView12.Appearance.SelectedRow.Options.UseBackColor = true;
            this.gridView12.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colCLIENTE3,
            this.colNOME_CLIENTE1,
            this.colCIDADE3,
            this.colVALOR1,
            this.colPERCENT5});
            this.gridView12.GridControl = this.gridControl6;
            this.gridView12.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR", this.colVALOR1, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", this.colPERCENT5, "")});
            this.gridView12.Name = "gridView12";
            this.gridView12.OptionsBehavior.Editable = false;
            this.gridView12.OptionsPrint.EnableAppearanceEvenRow = true;
            this.gridView12.OptionsPrint.EnableAppearanceOddRow = true;
            this.gridView12.OptionsPrint.UsePrintStyles = false;
            this.gridView12.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.gridView12.OptionsSelection.MultiSelect = true;
            this.gridView12.OptionsView.ColumnAutoWidth = false;
            this.gridView12.OptionsView.EnableAppearanceEvenRow = true;
            this.gridView12.OptionsView.ShowFooter = true;
            // 
            // colCLIENTE3
            // 
            this.colCLIENTE3.Caption = "Sigla";
            this.colCLIENTE3.FieldName = "CLIENTE";
            this.colCLIENTE3.Name = "colCLIENTE3";
            this.colCLIENTE3.Visible = true;
            this.colCLIENTE3.VisibleIndex = 0;
            this.colCLIENTE3.Width = 103;
            // 
            // colNOME_CLIENTE1
            // 
            this.colNOME_CLIENTE1.Caption = "Cliente";
            this.colNOME_CLIENTE1.FieldName = "NOME_CLIENTE";
            this.colNOME_CLIENTE1.Name = "colNOME_CLIENTE1";
            this.colNOME_CLIENTE1.Visible = true;
            this.colNOME_CLIENTE1.VisibleIndex = 1;
            this.colNOME_CLIENTE1.Width = 598;
            // 
            // colCIDADE3
            // 
            this.colCIDADE3.Caption = "Cidade";
            this.colCIDADE3.FieldName = "CIDADE";
            this.colCIDADE3.Name = "colCIDADE3";
            this.colCIDADE3.Visible = true;
            this.colCIDADE3.VisibleIndex = 2;
            this.colCIDADE3.Width = 251;
            // 
            // colVALOR1
            // 
            this.colVALOR1.Caption = "Valor";
            this.colVALOR1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR1.FieldName = "VALOR";
            this.colVALOR1.Name = "colVALOR1";
            this.colVALOR1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR", "{0:c2}")});
            this.colVALOR1.Visible = true;
            this.colVALOR1.VisibleIndex = 3;
            this.colVALOR1.Width = 131;
            // 
            // colPERCENT5
            // 
            this.colPERCENT5.Caption = "%";
            this.colPERCENT5.FieldName = "PERCENT";
            this.colPERCENT5.Name = "colPERCENT5";
            this.colPERCENT5.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", "{0:0.##}")});
            this.colPERCENT5.Visible = true;
            this.colPERCENT5.VisibleIndex = 4;
            // 
            // gridView13
            // 
            this.gridView13.GridControl = this.gridControl6;
            this.gridView13.Name = "gridView13";
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.groupControl1);
            this.PainelFiltro.Controls.Add(this.labelControl11);
            this.PainelFiltro.Controls.Add(this.CbClienteFaturar);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.labelControl10);
            this.PainelFiltro.Controls.Add(this.CbTipoCusto);
            this.PainelFiltro.Controls.Add(this.labelControl9);
            this.PainelFiltro.Controls.Add(this.CbTipo);
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.edNexxus);
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.edContrato);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.edPedido);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.GroupData);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            this.PainelFiltro.Controls.Add(this.labelControl5);
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbSituacao);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            this.PainelFiltro.Controls.Add(this.CbCliente);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(2, 2);
            this.PainelFiltro.Margin = new System.Windows.Forms.Padding(4);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1920, 139);
            this.PainelFiltro.TabIndex = 2;
            // 
            // groupControl1
            // 
            this.groupControl1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupControl1.Controls.Add(this.labelControl12);
            this.groupControl1.Controls.Add(this.labelControl13);
            this.groupControl1.Controls.Add(this.EdDataEncFim);
            this.groupControl1.Controls.Add(this.EdDataEncIni);
            this.groupControl1.Location = new System.Drawing.Point(1109, 16);
            this.groupControl1.Margin = new System.Windows.Forms.Padding(4);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(331, 81);
            this.groupControl1.TabIndex = 11;
            this.groupControl1.Text = "Período de Encerramento";
            // 
            // labelControl12
            // 
            this.labelControl12.Location = new System.Drawing.Point(168, 28);
            this.labelControl12.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl12.Name = "labelControl12";
            this.labelControl12.Size = new System.Drawing.Size(57, 16);
            this.labelControl12.TabIndex = 10;
            this.labelControl12.Text = "Data Final";
            // 
            // labelControl13
            // 
            this.labelControl13.Location = new System.Drawing.Point(9, 28);
            this.labelControl13.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl13.Name = "labelControl13";
            this.labelControl13.Size = new System.Drawing.Size(63, 16);
            this.labelControl13.TabIndex = 9;
            this.labelControl13.Text = "Data Inicial";
            // 
            // EdDataEncFim
            // 
            this.EdDataEncFim.EditValue = null;
            this.EdDataEncFim.Location = new System.Drawing.Point(168, 52);
            this.EdDataEncFim.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataEncFim.Name = "EdDataEncFim";
            this.EdDataEncFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncFim.Size = new System.Drawing.Size(153, 22);
            this.EdDataEncFim.TabIndex = 9;
            // 
            // EdDataEncIni
            // 
            this.EdDataEncIni.EditValue = null;
            this.EdDataEncIni.Location = new System.Drawing.Point(9, 52);
            this.EdDataEncIni.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataEncIni.Name = "EdDataEncIni";
            this.EdDataEncIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncIni.Size = new System.Drawing.Size(153, 22);
            this.EdDataEncIni.TabIndex = 8;
            // 
            // labelControl11
            // 
            this.labelControl11.Location = new System.Drawing.Point(788, 81);
            this.labelControl11.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl11.Name = "labelControl11";
            this.labelControl11.Size = new System.Drawing.Size(62, 16);
            this.labelControl11.TabIndex = 22;
            this.labelControl11.Text = "Filtrar por:";
            // 
            // CbClienteFaturar
            // 
            this.CbClienteFaturar.EditValue = "N";
            this.CbClienteFaturar.Location = new System.Drawing.Point(867, 80);
            this.CbClienteFaturar.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.CbClienteFaturar.Name = "CbClienteFaturar";
            this.CbClienteFaturar.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbClienteFaturar.Properties.DataSource = this.qryClienteFaturarBindingSource;
            this.CbClienteFaturar.Properties.DisplayMember = "DESCRICAO";
            this.CbClienteFaturar.Properties.ValueMember = "CODIGO";
            this.CbClienteFaturar.Size = new System.Drawing.Size(217, 22);
            this.CbClienteFaturar.TabIndex = 21;
            // 
            // qryClienteFaturarBindingSource
            // 
            this.qryClienteFaturarBindingSource.DataMember = "QryClienteFaturar";
            this.qryClienteFaturarBindingSource.DataSource = this.DsFiltro;
            // 
            // simpleButton1
            // 
            this.simpleButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.simpleButton1.Image = ((System.Drawing.Image)(resources.GetObject("simpleButton1.Image")));
            this.simpleButton1.Location = new System.Drawing.Point(1796, 30);
            this.simpleButton1.Margin = new System.Windows.Forms.Padding(4);
            this.simpleButton1.Name = "simpleButton1";
            this.simpleButton1.Size = new System.Drawing.Size(120, 28);
            this.simpleButton1.TabIndex = 12;
            this.simpleButton1.Text = "Imprimir";
            this.simpleButton1.Click += new System.EventHandler(this.simpleButton1_Click);
            // 
            // labelControl10
            // 
            this.labelControl10.Location = new System.Drawing.Point(784, 50);
            this.labelControl10.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Size = new System.Drawing.Size(66, 16);
            this.labelControl10.TabIndex = 20;
            this.labelControl10.Text = "Tipo Custo:";
            this.labelControl10.Click += new System.EventHandler(this.labelControl10_Click);
            // 
            // CbTipoCusto
            // 
            this.CbTipoCusto.EditValue = "-1";
            this.CbTipoCusto.Location = new System.Drawing.Point(865, 47);
            this.CbTipoCusto.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.CbTipoCusto.Name = "CbTipoCusto";
            this.CbTipoCusto.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipoCusto.Properties.DataSource = this.qryTipoCustoBindingSource;
            this.CbTipoCusto.Properties.DisplayMember = "TIPO";
            this.CbTipoCusto.Properties.ValueMember = "CODIGO";
            this.CbTipoCusto.Size = new System.Drawing.Size(219, 22);
            this.CbTipoCusto.TabIndex = 7;
            // 
            // qryTipoCustoBindingSource
            // 
            this.qryTipoCustoBindingSource.DataMember = "QryTipoCusto";
            this.qryTipoCustoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(765, 18);
            this.labelControl9.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(83, 16);
            this.labelControl9.TabIndex = 18;
            this.labelControl9.Text = "Tipo Contrato:";
            // 
            // CbTipo
            // 
            this.CbTipo.EditValue = "-1";
            this.CbTipo.Location = new System.Drawing.Point(865, 15);
            this.CbTipo.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.CbTipo.Name = "CbTipo";
            this.CbTipo.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipo.Properties.DataSource = this.qryTipoRelatorioBindingSource;
            this.CbTipo.Properties.DisplayMember = "TIPO";
            this.CbTipo.Properties.ValueMember = "CODIGO";
            this.CbTipo.Size = new System.Drawing.Size(219, 22);
            this.CbTipo.TabIndex = 6;
            // 
            // qryTipoRelatorioBindingSource
            // 
            this.qryTipoRelatorioBindingSource.DataMember = "QryTipoRelatorio";
            this.qryTipoRelatorioBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(447, 82);
            this.labelControl8.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(128, 16);
            this.labelControl8.TabIndex = 16;
            this.labelControl8.Text = "Códgo Nexxus Cliente:";
            // 
            // edNexxus
            // 
            this.edNexxus.EditValue = "";
            this.edNexxus.Location = new System.Drawing.Point(600, 79);
            this.edNexxus.Margin = new System.Windows.Forms.Padding(4);
            this.edNexxus.Name = "edNexxus";
            this.edNexxus.Size = new System.Drawing.Size(133, 22);
            this.edNexxus.TabIndex = 5;
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(531, 50);
            this.labelControl7.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(54, 16);
            this.labelControl7.TabIndex = 14;
            this.labelControl7.Text = "Contrato:";
            // 
            // edContrato
            // 
            this.edContrato.EditValue = "";
            this.edContrato.Location = new System.Drawing.Point(600, 47);
            this.edContrato.Margin = new System.Windows.Forms.Padding(4);
            this.edContrato.Name = "edContrato";
            this.edContrato.Size = new System.Drawing.Size(133, 22);
            this.edContrato.TabIndex = 4;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(544, 20);
            this.labelControl2.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(43, 16);
            this.labelControl2.TabIndex = 12;
            this.labelControl2.Text = "Pedido:";
            // 
            // edPedido
            // 
            this.edPedido.EditValue = "";
            this.edPedido.Location = new System.Drawing.Point(600, 15);
            this.edPedido.Margin = new System.Windows.Forms.Padding(4);
            this.edPedido.Name = "edPedido";
            this.edPedido.Size = new System.Drawing.Size(133, 22);
            this.edPedido.TabIndex = 3;
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1796, 65);
            this.BtExcel.Margin = new System.Windows.Forms.Padding(4);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(120, 28);
            this.BtExcel.TabIndex = 13;
            this.BtExcel.Text = "Gerar Excel";
            this.BtExcel.Click += new System.EventHandler(this.BtExcel_Click);
            // 
            // GroupData
            // 
            this.GroupData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupData.Controls.Add(this.labelControl6);
            this.GroupData.Controls.Add(this.labelControl1);
            this.GroupData.Controls.Add(this.EdDataFim);
            this.GroupData.Controls.Add(this.EdDataIni);
            this.GroupData.Location = new System.Drawing.Point(1450, 16);
            this.GroupData.Margin = new System.Windows.Forms.Padding(4);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(331, 81);
            this.GroupData.TabIndex = 4;
            this.GroupData.Text = "Período de Emissão";
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(168, 28);
            this.labelControl6.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Size = new System.Drawing.Size(57, 16);
            this.labelControl6.TabIndex = 10;
            this.labelControl6.Text = "Data Final";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(9, 28);
            this.labelControl1.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(63, 16);
            this.labelControl1.TabIndex = 9;
            this.labelControl1.Text = "Data Inicial";
            // 
            // EdDataFim
            // 
            this.EdDataFim.EditValue = null;
            this.EdDataFim.Location = new System.Drawing.Point(168, 52);
            this.EdDataFim.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataFim.Name = "EdDataFim";
            this.EdDataFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Size = new System.Drawing.Size(153, 22);
            this.EdDataFim.TabIndex = 9;
            // 
            // EdDataIni
            // 
            this.EdDataIni.EditValue = null;
            this.EdDataIni.Location = new System.Drawing.Point(9, 52);
            this.EdDataIni.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataIni.Name = "EdDataIni";
            this.EdDataIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Size = new System.Drawing.Size(153, 22);
            this.EdDataIni.TabIndex = 8;
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(1554, 102);
            this.BtAgrupar.Margin = new System.Windows.Forms.Padding(4);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(93, 28);
            this.BtAgrupar.TabIndex = 11;
            this.BtAgrupar.Text = "Contrair";
            this.BtAgrupar.ToolTip = "Agrupar";
            this.BtAgrupar.ToolTipTitle = "Agrupar";
            this.BtAgrupar.Click += new System.EventHandler(this.BtAgrupar_Click);
            // 
            // BtDesagrupar
            // 
            this.BtDesagrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtDesagrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtDesagrupar.Image")));
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter;
            this.BtDesagrupar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.BtDesagrupar.Location = new System.Drawing.Point(1450, 102);
            this.BtDesagrupar.Margin = new System.Windows.Forms.Padding(4);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(93, 28);
            this.BtDesagrupar.TabIndex = 10;
            this.BtDesagrupar.Text = "Expandir";
            this.BtDesagrupar.ToolTip = "Desagrupar";
            this.BtDesagrupar.ToolTipTitle = "Desagrupar";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(1657, 102);
            this.BtConsulta.Margin = new System.Windows.Forms.Padding(4);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(120, 28);
            this.BtConsulta.TabIndex = 9;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(7, 82);
            this.labelControl5.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(54, 16);
            this.labelControl5.TabIndex = 7;
            this.labelControl5.Text = "Situação:";
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(7, 50);
            this.labelControl4.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(49, 16);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(7, 18);
            this.labelControl3.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(44, 16);
            this.labelControl3.TabIndex = 5;
            this.labelControl3.Text = "Cliente:";
            // 
            // CbSituacao
            // 
            this.CbSituacao.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbSituacao.Location = new System.Drawing.Point(79, 79);
            this.CbSituacao.Margin = new System.Windows.Forms.Padding(4);
            this.CbSituacao.Name = "CbSituacao";
            this.CbSituacao.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbSituacao.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbSituacao.Properties.Appearance.Options.UseBackColor = true;
            this.CbSituacao.Properties.Appearance.Options.UseForeColor = true;
            this.CbSituacao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSituacao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("SITUACAO", "Situação", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far)});
            this.CbSituacao.Properties.DataSource = this.qrySituacaoBindingSource;
            this.CbSituacao.Properties.DisplayMember = "SITUACAO";
            this.CbSituacao.Properties.DropDownRows = 3;
            this.CbSituacao.Properties.ImmediatePopup = true;
            this.CbSituacao.Properties.NullText = "";
            this.CbSituacao.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSituacao.Properties.PopupSizeable = false;
            this.CbSituacao.Properties.ValueMember = "CODIGO";
            this.CbSituacao.Size = new System.Drawing.Size(133, 22);
            this.CbSituacao.TabIndex = 2;
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(79, 47);
            this.CbProduto.Margin = new System.Windows.Forms.Padding(4);
            this.CbProduto.Name = "CbProduto";
            this.CbProduto.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbProduto.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRODUTO", "Cód.", 80, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Produto", 500, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbProduto.Properties.DataSource = this.qryProdutoBindingSource;
            this.CbProduto.Properties.DisplayMember = "DESCRICAO";
            this.CbProduto.Properties.ImmediatePopup = true;
            this.CbProduto.Properties.NullText = "";
            this.CbProduto.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbProduto.Properties.PopupSizeable = false;
            this.CbProduto.Properties.PopupWidth = 500;
            this.CbProduto.Properties.ValueMember = "PRODUTO";
            this.CbProduto.Size = new System.Drawing.Size(336, 22);
            this.CbProduto.TabIndex = 1;
            // 
            // CbCliente
            // 
            this.CbCliente.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCliente.Location = new System.Drawing.Point(79, 15);
            this.CbCliente.Margin = new System.Windows.Forms.Padding(4);
            this.CbCliente.Name = "CbCliente";
            this.CbCliente.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCliente.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 60, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOMECLI", "Cliente", 500, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbCliente.Properties.DataSource = this.qryClienteBindingSource;
            this.CbCliente.Properties.DisplayMember = "NOMECLI";
            this.CbCliente.Properties.ImmediatePopup = true;
            this.CbCliente.Properties.NullText = "";
            this.CbCliente.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbCliente.Properties.PopupWidth = 500;
            this.CbCliente.Properties.ValueMember = "CODIGO";
            this.CbCliente.Size = new System.Drawing.Size(336, 22);
            this.CbCliente.TabIndex = 0;
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(61, 4);
            // 
            // Fm2362
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1924, 846);
            this.Controls.Add(this.PainelGrid);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "Fm2362";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2362] - Relatório de Vendas no Período";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.qrySituacaoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).EndInit();
            this.PainelGrid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).EndInit();
            this.panelControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).EndInit();
            this.tcRelatorio.ResumeLayout(false);
            this.tbRelatorio.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            this.tbRelatorio2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoMesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).EndInit();
            this.tbRelatorio3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoAnualBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).EndInit();
            this.tbRelatorio5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoGrupoEconomicoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView8)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView9)).EndInit();
            this.tbRelatorio4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoMesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView7)).EndInit();
            this.tbRelatorio8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryRecebimentoMensalBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView14)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView15)).EndInit();
            this.tbRelatorio6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryDespesasMesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView10)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView11)).EndInit();
            this.tbRelatorio7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryDespesaContratoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView12)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView13)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            this.groupControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbClienteFaturar.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteFaturarBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoCusto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoCustoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoRelatorioBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edNexxus.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edContrato.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edPedido.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).EndInit();
            this.GroupData.ResumeLayout(false);
            this.GroupData.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
