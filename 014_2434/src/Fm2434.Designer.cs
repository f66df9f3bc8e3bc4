namespace _2434 {
    partial class Fm2434 {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            DevExpress.XtraGrid.GridLevelNode gridLevelNode1 = new DevExpress.XtraGrid.GridLevelNode();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2434));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter10 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter11 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter12 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter13 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter16 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter17 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter18 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter19 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter20 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter21 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter22 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.XtraGrid.GridLevelNode gridLevelNode2 = new DevExpress.XtraGrid.GridLevelNode();
            DevExpress.XtraGrid.GridLevelNode gridLevelNode3 = new DevExpress.XtraGrid.GridLevelNode();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.qryMargemContribBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colNOME_SUPERVIDOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNAT_OPERACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_NOTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBASE_COMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCOMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENDEDOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colSUPERVISOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENDEDOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FILIAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNAT_OPERACAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_NOTA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_PRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.tbRelatorio1 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.qryResumoVendedorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colNOME_VENDEDOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_NOTA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_PRODUTO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBASE_COMISSAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMISSAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView3 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn14 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn15 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn16 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn17 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn18 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn19 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn20 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn21 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn22 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn23 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.tbRelatorio2 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl2 = new DevExpress.XtraGrid.GridControl();
            this.qryResumoSupervisorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.gridView4 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colNOME_SUPERVISOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_NOTA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_TOTAL_PRODUTO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBASE_COMISSAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMISSAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView5 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn37 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn38 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn39 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn40 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn41 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn42 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn43 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn44 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn45 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn46 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbSupervisor = new DevExpress.XtraEditors.LookUpEdit();
            this.qrySupervisorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.CbVendedor = new DevExpress.XtraEditors.LookUpEdit();
            this.qryVendedorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.CbFilial = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFilialBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryMargemContribBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).BeginInit();
            this.PainelGrid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).BeginInit();
            this.panelControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).BeginInit();
            this.tcRelatorio.SuspendLayout();
            this.tbRelatorio.SuspendLayout();
            this.tbRelatorio1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryResumoVendedorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).BeginInit();
            this.tbRelatorio2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryResumoSupervisorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbSupervisor.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrySupervisorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbVendedor.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryVendedorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFilial.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFilialBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataSource = this.qryMargemContribBindingSource;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            gridLevelNode1.RelationName = "Level1";
            this.GdMargemContrib.LevelTree.Nodes.AddRange(new DevExpress.XtraGrid.GridLevelNode[] {
            gridLevelNode1});
            this.GdMargemContrib.Location = new System.Drawing.Point(0, 0);
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1429, 572);
            this.GdMargemContrib.TabIndex = 1;
            this.GdMargemContrib.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvMargemContrib,
            this.gridView1});
            this.GdMargemContrib.Click += new System.EventHandler(this.GdMargemContrib_Click);
            // 
            // qryMargemContribBindingSource
            // 
            this.qryMargemContribBindingSource.DataMember = "QryMargemContrib";
            this.qryMargemContribBindingSource.DataSource = this.DsGrid;
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "203.0.113.5:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery1.Name = "QryMargemContrib";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "1";
            queryParameter2.Name = "P_FILIAL_ESC";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "-1";
            queryParameter3.Name = "P_DATA_INICIAL";
            queryParameter3.Type = typeof(System.DateTime);
            queryParameter3.ValueInfo = "2018-01-01";
            queryParameter4.Name = "P_DATA_FINAL";
            queryParameter4.Type = typeof(System.DateTime);
            queryParameter4.ValueInfo = "2019-01-01";
            queryParameter5.Name = "P_CLIENTE";
            queryParameter5.Type = typeof(int);
            queryParameter5.ValueInfo = "-1";
            queryParameter6.Name = "P_SUPERVISOR";
            queryParameter6.Type = typeof(int);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_REPRESENTANTE";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "-1";
            customSqlQuery1.Parameters.Add(queryParameter1);
            customSqlQuery1.Parameters.Add(queryParameter2);
            customSqlQuery1.Parameters.Add(queryParameter3);
            customSqlQuery1.Parameters.Add(queryParameter4);
            customSqlQuery1.Parameters.Add(queryParameter5);
            customSqlQuery1.Parameters.Add(queryParameter6);
            customSqlQuery1.Parameters.Add(queryParameter7);
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            customSqlQuery2.Name = "QryResumoVendedor";
            queryParameter8.Name = "P_EMPRESA";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "1";
            queryParameter9.Name = "P_FILIAL_ESC";
            queryParameter9.Type = typeof(int);
            queryParameter9.ValueInfo = "-1";
            queryParameter10.Name = "P_DATA_INICIAL";
            queryParameter10.Type = typeof(System.DateTime);
            queryParameter10.ValueInfo = "2018-01-01";
            queryParameter11.Name = "P_DATA_FINAL";
            queryParameter11.Type = typeof(System.DateTime);
            queryParameter11.ValueInfo = "2019-01-01";
            queryParameter12.Name = "P_CLIENTE";
            queryParameter12.Type = typeof(int);
            queryParameter12.ValueInfo = "-1";
            queryParameter13.Name = "P_SUPERVISOR";
            queryParameter13.Type = typeof(int);
            queryParameter13.ValueInfo = "-1";
            queryParameter14.Name = "P_REPRESENTANTE";
            queryParameter14.Type = typeof(int);
            queryParameter14.ValueInfo = "-1";
            customSqlQuery2.Parameters.Add(queryParameter8);
            customSqlQuery2.Parameters.Add(queryParameter9);
            customSqlQuery2.Parameters.Add(queryParameter10);
            customSqlQuery2.Parameters.Add(queryParameter11);
            customSqlQuery2.Parameters.Add(queryParameter12);
            customSqlQuery2.Parameters.Add(queryParameter13);
            customSqlQuery2.Parameters.Add(queryParameter14);
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            customSqlQuery3.Name = "QryResumoSupervisor";
            queryParameter15.Name = "P_EMPRESA";
            queryParameter15.Type = typeof(int);
            queryParameter15.ValueInfo = "1";
            queryParameter16.Name = "P_FILIAL_ESC";
            queryParameter16.Type = typeof(int);
            queryParameter16.ValueInfo = "-1";
            queryParameter17.Name = "P_DATA_INICIAL";
            queryParameter17.Type = typeof(System.DateTime);
            queryParameter17.ValueInfo = "2018-01-01";
            queryParameter18.Name = "P_DATA_FINAL";
            queryParameter18.Type = typeof(System.DateTime);
            queryParameter18.ValueInfo = "2019-01-01";
            queryParameter19.Name = "P_CLIENTE";
            queryParameter19.Type = typeof(int);
            queryParameter19.ValueInfo = "-1";
            queryParameter20.Name = "P_SUPERVISOR";
            queryParameter20.Type = typeof(int);
            queryParameter20.ValueInfo = "-1";
            queryParameter21.Name = "P_REPRESENTANTE";
            queryParameter21.Type = typeof(int);
            queryParameter21.ValueInfo = "-1";
            customSqlQuery3.Parameters.Add(queryParameter15);
            customSqlQuery3.Parameters.Add(queryParameter16);
            customSqlQuery3.Parameters.Add(queryParameter17);
            customSqlQuery3.Parameters.Add(queryParameter18);
            customSqlQuery3.Parameters.Add(queryParameter19);
            customSqlQuery3.Parameters.Add(queryParameter20);
            customSqlQuery3.Parameters.Add(queryParameter21);
            customSqlQuery3.Sql = resources.GetString("customSqlQuery3.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1,
            customSqlQuery2,
            customSqlQuery3});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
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
            this.colNOME_SUPERVIDOR,
            this.colNOME_FILIAL,
            this.colFILIAL,
            this.colDATA,
            this.colNOTA_FISCAL,
            this.colNAT_OPERACAO,
            this.colCLIENTE1,
            this.colVALOR_TOTAL_NOTA,
            this.colVALOR_TOTAL_PRODUTO,
            this.colBASE_COMISSAO,
            this.colVALOR_COMISSAO,
            this.colCOMISSAO,
            this.colVENDEDOR});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupCount = 3;
            this.GvMargemContrib.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "BASE_COMISSAO", this.colBASE_COMISSAO, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMISSAO", this.colVALOR_COMISSAO, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_NOTA", this.colVALOR_TOTAL_NOTA, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_PRODUTO", this.colVALOR_TOTAL_PRODUTO, "{0:c2}")});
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_SUPERVIDOR, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colVENDEDOR, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_FILIAL, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colVALOR_TOTAL_NOTA, DevExpress.Data.ColumnSortOrder.Ascending)});
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colNOME_SUPERVIDOR
            // 
            this.colNOME_SUPERVIDOR.Caption = "Supervisor";
            this.colNOME_SUPERVIDOR.FieldName = "NOME_SUPERVIDOR";
            this.colNOME_SUPERVIDOR.Name = "colNOME_SUPERVIDOR";
            this.colNOME_SUPERVIDOR.Visible = true;
            this.colNOME_SUPERVIDOR.VisibleIndex = 0;
            // 
            // colNOME_FILIAL
            // 
            this.colNOME_FILIAL.Caption = "Nome Filial";
            this.colNOME_FILIAL.FieldName = "NOME_FILIAL";
            this.colNOME_FILIAL.Name = "colNOME_FILIAL";
            this.colNOME_FILIAL.Visible = true;
            this.colNOME_FILIAL.VisibleIndex = 0;
            // 
            // colFILIAL
            // 
            this.colFILIAL.Caption = "Filial";
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 0;
            this.colFILIAL.Width = 118;
            // 
            // colDATA
            // 
            this.colDATA.Caption = "Emissão";
            this.colDATA.FieldName = "DATA";
            this.colDATA.Name = "colDATA";
            this.colDATA.Visible = true;
            this.colDATA.VisibleIndex = 1;
            this.colDATA.Width = 80;
            // 
            // colNOTA_FISCAL
            // 
            this.colNOTA_FISCAL.Caption = "Nota Fiscal";
            this.colNOTA_FISCAL.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL.Name = "colNOTA_FISCAL";
            this.colNOTA_FISCAL.Visible = true;
            this.colNOTA_FISCAL.VisibleIndex = 2;
            // 
            // colNAT_OPERACAO
            // 
            this.colNAT_OPERACAO.Caption = "Nat. Operação";
            this.colNAT_OPERACAO.FieldName = "NAT_OPERACAO";
            this.colNAT_OPERACAO.Name = "colNAT_OPERACAO";
            this.colNAT_OPERACAO.Visible = true;
            this.colNAT_OPERACAO.VisibleIndex = 3;
            this.colNAT_OPERACAO.Width = 92;
            // 
            // colCLIENTE1
            // 
            this.colCLIENTE1.Caption = "Cliente";
            this.colCLIENTE1.FieldName = "CLIENTE";
            this.colCLIENTE1.Name = "colCLIENTE1";
            this.colCLIENTE1.Visible = true;
            this.colCLIENTE1.VisibleIndex = 4;
            this.colCLIENTE1.Width = 449;
            // 
            // colVALOR_TOTAL_NOTA
            // 
            this.colVALOR_TOTAL_NOTA.Caption = "Valor Total Nota";
            this.colVALOR_TOTAL_NOTA.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_TOTAL_NOTA.FieldName = "VALOR_TOTAL_NOTA";
            this.colVALOR_TOTAL_NOTA.Name = "colVALOR_TOTAL_NOTA";
            this.colVALOR_TOTAL_NOTA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_NOTA", "{0:c2}")});
            this.colVALOR_TOTAL_NOTA.Visible = true;
            this.colVALOR_TOTAL_NOTA.VisibleIndex = 5;
            this.colVALOR_TOTAL_NOTA.Width = 138;
            // 
            // colVALOR_TOTAL_PRODUTO
            // 
            this.colVALOR_TOTAL_PRODUTO.Caption = "Valor Total Produtos";
            this.colVALOR_TOTAL_PRODUTO.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_TOTAL_PRODUTO.FieldName = "VALOR_TOTAL_PRODUTO";
            this.colVALOR_TOTAL_PRODUTO.Name = "colVALOR_TOTAL_PRODUTO";
            this.colVALOR_TOTAL_PRODUTO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_PRODUTO", "{0:c2}")});
            this.colVALOR_TOTAL_PRODUTO.Visible = true;
            this.colVALOR_TOTAL_PRODUTO.VisibleIndex = 6;
            this.colVALOR_TOTAL_PRODUTO.Width = 129;
            // 
            // colBASE_COMISSAO
            // 
            this.colBASE_COMISSAO.Caption = "Base Comissão";
            this.colBASE_COMISSAO.DisplayFormat.FormatString = "{0:c2}";
            this.colBASE_COMISSAO.FieldName = "BASE_COMISSAO";
            this.colBASE_COMISSAO.Name = "colBASE_COMISSAO";
            this.colBASE_COMISSAO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "BASE_COMISSAO", "{0:c2}")});
            this.colBASE_COMISSAO.Visible = true;
            this.colBASE_COMISSAO.VisibleIndex = 7;
            this.colBASE_COMISSAO.Width = 99;
            // 
            // colVALOR_COMISSAO
            // 
            this.colVALOR_COMISSAO.Caption = "Valor Comissão";
            this.colVALOR_COMISSAO.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMISSAO.FieldName = "VALOR_COMISSAO";
            this.colVALOR_COMISSAO.Name = "colVALOR_COMISSAO";
            this.colVALOR_COMISSAO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMISSAO", "{0:c2}")});
            this.colVALOR_COMISSAO.Visible = true;
            this.colVALOR_COMISSAO.VisibleIndex = 9;
            this.colVALOR_COMISSAO.Width = 100;
            // 
            // colCOMISSAO
            // 
            this.colCOMISSAO.Caption = "% Comissão";
            this.colCOMISSAO.FieldName = "COMISSAO";
            this.colCOMISSAO.Name = "colCOMISSAO";
            this.colCOMISSAO.Visible = true;
            this.colCOMISSAO.VisibleIndex = 8;
            this.colCOMISSAO.Width = 98;
            // 
            // colVENDEDOR
            // 
            this.colVENDEDOR.Caption = "Vendedor";
            this.colVENDEDOR.FieldName = "VENDEDOR";
            this.colVENDEDOR.Name = "colVENDEDOR";
            this.colVENDEDOR.Visible = true;
            this.colVENDEDOR.VisibleIndex = 10;
            // 
            // gridView1
            // 
            this.gridView1.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colSUPERVISOR1,
            this.colVENDEDOR1,
            this.colNOME_FILIAL1,
            this.colFILIAL1,
            this.colDATA1,
            this.colNOTA_FISCAL1,
            this.colNAT_OPERACAO1,
            this.colCLIENTE,
            this.colVALOR_TOTAL_NOTA1,
            this.colVALOR_TOTAL_PRODUTO1});
            this.gridView1.GridControl = this.GdMargemContrib;
            this.gridView1.Name = "gridView1";
            // 
            // colSUPERVISOR1
            // 
            this.colSUPERVISOR1.FieldName = "SUPERVISOR";
            this.colSUPERVISOR1.Name = "colSUPERVISOR1";
            this.colSUPERVISOR1.Visible = true;
            this.colSUPERVISOR1.VisibleIndex = 0;
            // 
            // colVENDEDOR1
            // 
            this.colVENDEDOR1.FieldName = "VENDEDOR";
            this.colVENDEDOR1.Name = "colVENDEDOR1";
            this.colVENDEDOR1.Visible = true;
            this.colVENDEDOR1.VisibleIndex = 1;
            // 
            // colNOME_FILIAL1
            // 
            this.colNOME_FILIAL1.FieldName = "NOME_FILIAL";
            this.colNOME_FILIAL1.Name = "colNOME_FILIAL1";
            this.colNOME_FILIAL1.Visible = true;
            this.colNOME_FILIAL1.VisibleIndex = 2;
            // 
            // colFILIAL1
            // 
            this.colFILIAL1.FieldName = "FILIAL";
            this.colFILIAL1.Name = "colFILIAL1";
            this.colFILIAL1.Visible = true;
            this.colFILIAL1.VisibleIndex = 3;
            // 
            // colDATA1
            // 
            this.colDATA1.FieldName = "DATA";
            this.colDATA1.Name = "colDATA1";
            this.colDATA1.Visible = true;
            this.colDATA1.VisibleIndex = 4;
            // 
            // colNOTA_FISCAL1
            // 
            this.colNOTA_FISCAL1.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL1.Name = "colNOTA_FISCAL1";
            this.colNOTA_FISCAL1.Visible = true;
            this.colNOTA_FISCAL1.VisibleIndex = 5;
            // 
            // colNAT_OPERACAO1
            // 
            this.colNAT_OPERACAO1.FieldName = "NAT_OPERACAO";
            this.colNAT_OPERACAO1.Name = "colNAT_OPERACAO1";
            this.colNAT_OPERACAO1.Visible = true;
            this.colNAT_OPERACAO1.VisibleIndex = 6;
            // 
            // colCLIENTE
            // 
            this.colCLIENTE.FieldName = "CLIENTE";
            this.colCLIENTE.Name = "colCLIENTE";
            this.colCLIENTE.Visible = true;
            this.colCLIENTE.VisibleIndex = 7;
            // 
            // colVALOR_TOTAL_NOTA1
            // 
            this.colVALOR_TOTAL_NOTA1.FieldName = "VALOR_TOTAL_NOTA";
            this.colVALOR_TOTAL_NOTA1.Name = "colVALOR_TOTAL_NOTA1";
            this.colVALOR_TOTAL_NOTA1.Visible = true;
            this.colVALOR_TOTAL_NOTA1.VisibleIndex = 8;
            // 
            // colVALOR_TOTAL_PRODUTO1
            // 
            this.colVALOR_TOTAL_PRODUTO1.FieldName = "VALOR_TOTAL_PRODUTO";
            this.colVALOR_TOTAL_PRODUTO1.Name = "colVALOR_TOTAL_PRODUTO1";
            this.colVALOR_TOTAL_PRODUTO1.Visible = true;
            this.colVALOR_TOTAL_PRODUTO1.VisibleIndex = 9;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "203.0.113.5:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery4.Name = "QryCliente";
            customSqlQuery4.Sql = resources.GetString("customSqlQuery4.Sql");
            customSqlQuery5.Name = "QryFilial";
            queryParameter22.Name = "P_EMPRESA";
            queryParameter22.Type = typeof(int);
            queryParameter22.ValueInfo = "0";
            customSqlQuery5.Parameters.Add(queryParameter22);
            customSqlQuery5.Sql = "select filial codigo, fantasia descricao from sist_empresa\r\nWHERE ((EMPRESA = :P_EMPRESA)OR(:P_EMPRESA = -1))\r\nunion all\r\nselect -1 codigo, 'Todos' descricao from dual\r\n";
            customSqlQuery6.Name = "QrySupervisor";
            customSqlQuery6.Sql = resources.GetString("customSqlQuery6.Sql");
            customSqlQuery7.Name = "QryVendedor";
            customSqlQuery7.Sql = "SELECT TO_NUMBER(A.CODIGO) CODIGO, A.NOME ||' ('||CODIGO||')' NOMEREPRES  \r\n  FROM V_COML_REPRES A\r\n  where a.TIPO = 'R'\r\nUNION ALL\r\nSELECT  -1 CODIGO ,'Todos' NOMEREPRES FROM DUAL\r\nORDER BY CODIGO";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // PainelGrid
            // 
            this.PainelGrid.Controls.Add(this.panelControl1);
            this.PainelGrid.Controls.Add(this.PainelFiltro);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Location = new System.Drawing.Point(0, 0);
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1443, 721);
            this.PainelGrid.TabIndex = 1;
            // 
            // panelControl1
            // 
            this.panelControl1.Controls.Add(this.tcRelatorio);
            this.panelControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelControl1.Location = new System.Drawing.Point(2, 115);
            this.panelControl1.Name = "panelControl1";
            this.panelControl1.Size = new System.Drawing.Size(1439, 604);
            this.panelControl1.TabIndex = 3;
            // 
            // tcRelatorio
            // 
            this.tcRelatorio.CustomHeaderButtons.AddRange(new DevExpress.XtraTab.Buttons.CustomHeaderButton[] {
            new DevExpress.XtraTab.Buttons.CustomHeaderButton()});
            this.tcRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tcRelatorio.Location = new System.Drawing.Point(2, 2);
            this.tcRelatorio.Name = "tcRelatorio";
            this.tcRelatorio.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Near;
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True;
            this.tcRelatorio.Size = new System.Drawing.Size(1435, 600);
            this.tcRelatorio.TabIndex = 3;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio,
            this.tbRelatorio1,
            this.tbRelatorio2});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.GdMargemContrib);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1429, 572);
            this.tbRelatorio.Text = "Comissão Faturamento  Supervisor";
            // 
            // tbRelatorio1
            // 
            this.tbRelatorio1.Controls.Add(this.gridControl1);
            this.tbRelatorio1.Name = "tbRelatorio1";
            this.tbRelatorio1.Size = new System.Drawing.Size(1431, 573);
            this.tbRelatorio1.Text = "Resumo Vendedores por Filial";
            // 
            // gridControl1
            // 
            this.gridControl1.DataSource = this.qryResumoVendedorBindingSource;
            this.gridControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            gridLevelNode2.RelationName = "Level1";
            this.gridControl1.LevelTree.Nodes.AddRange(new DevExpress.XtraGrid.GridLevelNode[] {
            gridLevelNode2});
            this.gridControl1.Location = new System.Drawing.Point(0, 0);
            this.gridControl1.MainView = this.gridView2;
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.Size = new System.Drawing.Size(1431, 573);
            this.gridControl1.TabIndex = 2;
            this.gridControl1.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView2,
            this.gridView3});
            // 
            // qryResumoVendedorBindingSource
            // 
            this.qryResumoVendedorBindingSource.DataMember = "QryResumoVendedor";
            this.qryResumoVendedorBindingSource.DataSource = this.DsGrid;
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
            this.colNOME_VENDEDOR1,
            this.colFILIAL3,
            this.colVALOR_TOTAL_NOTA2,
            this.colVALOR_TOTAL_PRODUTO2,
            this.colBASE_COMISSAO1,
            this.colVALOR_COMISSAO1});
            this.gridView2.GridControl = this.gridControl1;
            this.gridView2.GroupCount = 1;
            this.gridView2.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_NOTA", this.colVALOR_TOTAL_NOTA2, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_PRODUTO", this.colVALOR_TOTAL_PRODUTO2, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "BASE_COMISSAO", this.colBASE_COMISSAO1, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMISSAO", this.colVALOR_COMISSAO1, "{0:c2}")});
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_VENDEDOR1, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colVALOR_TOTAL_PRODUTO2, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colNOME_VENDEDOR1
            // 
            this.colNOME_VENDEDOR1.Caption = "Vendedor";
            this.colNOME_VENDEDOR1.FieldName = "NOME_VENDEDOR";
            this.colNOME_VENDEDOR1.Name = "colNOME_VENDEDOR1";
            this.colNOME_VENDEDOR1.Visible = true;
            this.colNOME_VENDEDOR1.VisibleIndex = 0;
            // 
            // colFILIAL3
            // 
            this.colFILIAL3.Caption = "Filial";
            this.colFILIAL3.FieldName = "FILIAL";
            this.colFILIAL3.Name = "colFILIAL3";
            this.colFILIAL3.Visible = true;
            this.colFILIAL3.VisibleIndex = 0;
            this.colFILIAL3.Width = 389;
            // 
            // colVALOR_TOTAL_NOTA2
            // 
            this.colVALOR_TOTAL_NOTA2.Caption = "Vlr Total Nota";
            this.colVALOR_TOTAL_NOTA2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_TOTAL_NOTA2.FieldName = "VALOR_TOTAL_NOTA";
            this.colVALOR_TOTAL_NOTA2.Name = "colVALOR_TOTAL_NOTA2";
            this.colVALOR_TOTAL_NOTA2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_NOTA", "{0:c2}")});
            this.colVALOR_TOTAL_NOTA2.Visible = true;
            this.colVALOR_TOTAL_NOTA2.VisibleIndex = 1;
            this.colVALOR_TOTAL_NOTA2.Width = 164;
            // 
            // colVALOR_TOTAL_PRODUTO2
            // 
            this.colVALOR_TOTAL_PRODUTO2.Caption = "Vlr Total Produto";
            this.colVALOR_TOTAL_PRODUTO2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_TOTAL_PRODUTO2.FieldName = "VALOR_TOTAL_PRODUTO";
            this.colVALOR_TOTAL_PRODUTO2.Name = "colVALOR_TOTAL_PRODUTO2";
            this.colVALOR_TOTAL_PRODUTO2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_PRODUTO", "{0:c2}")});
            this.colVALOR_TOTAL_PRODUTO2.Visible = true;
            this.colVALOR_TOTAL_PRODUTO2.VisibleIndex = 2;
            this.colVALOR_TOTAL_PRODUTO2.Width = 168;
            // 
            // colBASE_COMISSAO1
            // 
            this.colBASE_COMISSAO1.Caption = "Base Comissão";
            this.colBASE_COMISSAO1.DisplayFormat.FormatString = "{0:c2}";
            this.colBASE_COMISSAO1.FieldName = "BASE_COMISSAO";
            this.colBASE_COMISSAO1.Name = "colBASE_COMISSAO1";
            this.colBASE_COMISSAO1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "BASE_COMISSAO", "{0:c2}")});
            this.colBASE_COMISSAO1.Visible = true;
            this.colBASE_COMISSAO1.VisibleIndex = 3;
            this.colBASE_COMISSAO1.Width = 161;
            // 
            // colVALOR_COMISSAO1
            // 
            this.colVALOR_COMISSAO1.Caption = "Valor Comissão";
            this.colVALOR_COMISSAO1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMISSAO1.FieldName = "VALOR_COMISSAO";
            this.colVALOR_COMISSAO1.Name = "colVALOR_COMISSAO1";
            this.colVALOR_COMISSAO1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMISSAO", "{0:c2}")});
            this.colVALOR_COMISSAO1.Visible = true;
            this.colVALOR_COMISSAO1.VisibleIndex = 4;
            this.colVALOR_COMISSAO1.Width = 137;
            // 
            // gridView3
            // 
            this.gridView3.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridColumn14,
            this.gridColumn15,
            this.gridColumn16,
            this.gridColumn17,
            this.gridColumn18,
            this.gridColumn19,
            this.gridColumn20,
            this.gridColumn21,
            this.gridColumn22,
            this.gridColumn23});
            this.gridView3.GridControl = this.gridControl1;
            this.gridView3.Name = "gridView3";
            // 
            // gridColumn14
            // 
            this.gridColumn14.FieldName = "SUPERVISOR";
            this.gridColumn14.Name = "gridColumn14";
            this.gridColumn14.Visible = true;
            this.gridColumn14.VisibleIndex = 0;
            // 
            // gridColumn15
            // 
            this.gridColumn15.FieldName = "VENDEDOR";
            this.gridColumn15.Name = "gridColumn15";
            this.gridColumn15.Visible = true;
            this.gridColumn15.VisibleIndex = 1;
            // 
            // gridColumn16
            // 
            this.gridColumn16.FieldName = "NOME_FILIAL";
            this.gridColumn16.Name = "gridColumn16";
            this.gridColumn16.Visible = true;
            this.gridColumn16.VisibleIndex = 2;
            // 
            // gridColumn17
            // 
            this.gridColumn17.FieldName = "FILIAL";
            this.gridColumn17.Name = "gridColumn17";
            this.gridColumn17.Visible = true;
            this.gridColumn17.VisibleIndex = 3;
            // 
            // gridColumn18
            // 
            this.gridColumn18.FieldName = "DATA";
            this.gridColumn18.Name = "gridColumn18";
            this.gridColumn18.Visible = true;
            this.gridColumn18.VisibleIndex = 4;
            // 
            // gridColumn19
            // 
            this.gridColumn19.FieldName = "NOTA_FISCAL";
            this.gridColumn19.Name = "gridColumn19";
            this.gridColumn19.Visible = true;
            this.gridColumn19.VisibleIndex = 5;
            // 
            // gridColumn20
            // 
            this.gridColumn20.FieldName = "NAT_OPERACAO";
            this.gridColumn20.Name = "gridColumn20";
            this.gridColumn20.Visible = true;
            this.gridColumn20.VisibleIndex = 6;
            // 
            // gridColumn21
            // 
            this.gridColumn21.FieldName = "CLIENTE";
            this.gridColumn21.Name = "gridColumn21";
            this.gridColumn21.Visible = true;
            this.gridColumn21.VisibleIndex = 7;
            // 
            // gridColumn22
            // 
            this.gridColumn22.FieldName = "VALOR_TOTAL_NOTA";
            this.gridColumn22.Name = "gridColumn22";
            this.gridColumn22.Visible = true;
            this.gridColumn22.VisibleIndex = 8;
            // 
            // gridColumn23
            // 
            this.gridColumn23.FieldName = "VALOR_TOTAL_PRODUTO";
            this.gridColumn23.Name = "gridColumn23";
            this.gridColumn23.Visible = true;
            this.gridColumn23.VisibleIndex = 9;
            // 
            // tbRelatorio2
            // 
            this.tbRelatorio2.Controls.Add(this.gridControl2);
            this.tbRelatorio2.Name = "tbRelatorio2";
            this.tbRelatorio2.Size = new System.Drawing.Size(1431, 573);
            this.tbRelatorio2.Text = "Resumo Faturamento do Supervisor";
            // 
            // gridControl2
            // 
            this.gridControl2.DataSource = this.qryResumoSupervisorBindingSource;
            this.gridControl2.Dock = System.Windows.Forms.DockStyle.Fill;
            gridLevelNode3.RelationName = "Level1";
            this.gridControl2.LevelTree.Nodes.AddRange(new DevExpress.XtraGrid.GridLevelNode[] {
            gridLevelNode3});
            this.gridControl2.Location = new System.Drawing.Point(0, 0);
            this.gridControl2.MainView = this.gridView4;
            this.gridControl2.Name = "gridControl2";
            this.gridControl2.Size = new System.Drawing.Size(1431, 573);
            this.gridControl2.TabIndex = 2;
            this.gridControl2.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView4,
            this.gridView5});
            // 
            // qryResumoSupervisorBindingSource
            // 
            this.qryResumoSupervisorBindingSource.DataMember = "QryResumoSupervisor";
            this.qryResumoSupervisorBindingSource.DataSource = this.DsGrid;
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
            this.colNOME_SUPERVISOR1,
            this.colFILIAL2,
            this.colVALOR_TOTAL_NOTA3,
            this.colVALOR_TOTAL_PRODUTO3,
            this.colBASE_COMISSAO2,
            this.colVALOR_COMISSAO2});
            this.gridView4.GridControl = this.gridControl2;
            this.gridView4.GroupCount = 1;
            this.gridView4.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_NOTA", this.colVALOR_TOTAL_NOTA3, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_PRODUTO", this.colVALOR_TOTAL_PRODUTO3, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "BASE_COMISSAO", this.colBASE_COMISSAO2, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMISSAO", this.colVALOR_COMISSAO2, "{0:c2}")});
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_SUPERVISOR1, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colNOME_SUPERVISOR1
            // 
            this.colNOME_SUPERVISOR1.Caption = "Supervisor";
            this.colNOME_SUPERVISOR1.FieldName = "NOME_SUPERVISOR";
            this.colNOME_SUPERVISOR1.Name = "colNOME_SUPERVISOR1";
            this.colNOME_SUPERVISOR1.Visible = true;
            this.colNOME_SUPERVISOR1.VisibleIndex = 0;
            // 
            // colFILIAL2
            // 
            this.colFILIAL2.Caption = "Filial";
            this.colFILIAL2.FieldName = "FILIAL";
            this.colFILIAL2.Name = "colFILIAL2";
            this.colFILIAL2.Visible = true;
            this.colFILIAL2.VisibleIndex = 0;
            this.colFILIAL2.Width = 428;
            // 
            // colVALOR_TOTAL_NOTA3
            // 
            this.colVALOR_TOTAL_NOTA3.Caption = "VlrTotal Nota";
            this.colVALOR_TOTAL_NOTA3.FieldName = "VALOR_TOTAL_NOTA";
            this.colVALOR_TOTAL_NOTA3.Name = "colVALOR_TOTAL_NOTA3";
            this.colVALOR_TOTAL_NOTA3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_NOTA", "{0:c2}")});
            this.colVALOR_TOTAL_NOTA3.Visible = true;
            this.colVALOR_TOTAL_NOTA3.VisibleIndex = 1;
            this.colVALOR_TOTAL_NOTA3.Width = 125;
            // 
            // colVALOR_TOTAL_PRODUTO3
            // 
            this.colVALOR_TOTAL_PRODUTO3.Caption = "Vlr Total Produtos";
            this.colVALOR_TOTAL_PRODUTO3.FieldName = "VALOR_TOTAL_PRODUTO";
            this.colVALOR_TOTAL_PRODUTO3.Name = "colVALOR_TOTAL_PRODUTO3";
            this.colVALOR_TOTAL_PRODUTO3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_TOTAL_PRODUTO", "{0:c2}")});
            this.colVALOR_TOTAL_PRODUTO3.Visible = true;
            this.colVALOR_TOTAL_PRODUTO3.VisibleIndex = 2;
            this.colVALOR_TOTAL_PRODUTO3.Width = 170;
            // 
            // colBASE_COMISSAO2
            // 
            this.colBASE_COMISSAO2.Caption = "Base Comissão";
            this.colBASE_COMISSAO2.FieldName = "BASE_COMISSAO";
            this.colBASE_COMISSAO2.Name = "colBASE_COMISSAO2";
            this.colBASE_COMISSAO2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "BASE_COMISSAO", "{0:c2}")});
            this.colBASE_COMISSAO2.Visible = true;
            this.colBASE_COMISSAO2.VisibleIndex = 3;
            this.colBASE_COMISSAO2.Width = 140;
            // 
            // colVALOR_COMISSAO2
            // 
            this.colVALOR_COMISSAO2.Caption = "Valor Comissão";
            this.colVALOR_COMISSAO2.FieldName = "VALOR_COMISSAO";
            this.colVALOR_COMISSAO2.Name = "colVALOR_COMISSAO2";
            this.colVALOR_COMISSAO2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMISSAO", "{0:c2}")});
            this.colVALOR_COMISSAO2.Visible = true;
            this.colVALOR_COMISSAO2.VisibleIndex = 4;
            this.colVALOR_COMISSAO2.Width = 124;
            // 
            // gridView5
            // 
            this.gridView5.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridColumn37,
            this.gridColumn38,
            this.gridColumn39,
            this.gridColumn40,
            this.gridColumn41,
            this.gridColumn42,
            this.gridColumn43,
            this.gridColumn44,
            this.gridColumn45,
            this.gridColumn46});
            this.gridView5.GridControl = this.gridControl2;
            this.gridView5.Name = "gridView5";
            // 
            // gridColumn37
            // 
            this.gridColumn37.FieldName = "SUPERVISOR";
            this.gridColumn37.Name = "gridColumn37";
            this.gridColumn37.Visible = true;
            this.gridColumn37.VisibleIndex = 0;
            // 
            // gridColumn38
            // 
            this.gridColumn38.FieldName = "VENDEDOR";
            this.gridColumn38.Name = "gridColumn38";
            this.gridColumn38.Visible = true;
            this.gridColumn38.VisibleIndex = 1;
            // 
            // gridColumn39
            // 
            this.gridColumn39.FieldName = "NOME_FILIAL";
            this.gridColumn39.Name = "gridColumn39";
            this.gridColumn39.Visible = true;
            this.gridColumn39.VisibleIndex = 2;
            // 
            // gridColumn40
            // 
            this.gridColumn40.FieldName = "FILIAL";
            this.gridColumn40.Name = "gridColumn40";
            this.gridColumn40.Visible = true;
            this.gridColumn40.VisibleIndex = 3;
            // 
            // gridColumn41
            // 
            this.gridColumn41.FieldName = "DATA";
            this.gridColumn41.Name = "gridColumn41";
            this.gridColumn41.Visible = true;
            this.gridColumn41.VisibleIndex = 4;
            // 
            // gridColumn42
            // 
            this.gridColumn42.FieldName = "NOTA_FISCAL";
            this.gridColumn42.Name = "gridColumn42";
            this.gridColumn42.Visible = true;
            this.gridColumn42.VisibleIndex = 5;
            // 
            // gridColumn43
            // 
            this.gridColumn43.FieldName = "NAT_OPERACAO";
            this.gridColumn43.Name = "gridColumn43";
            this.gridColumn43.Visible = true;
            this.gridColumn43.VisibleIndex = 6;
            // 
            // gridColumn44
            // 
            this.gridColumn44.FieldName = "CLIENTE";
            this.gridColumn44.Name = "gridColumn44";
            this.gridColumn44.Visible = true;
            this.gridColumn44.VisibleIndex = 7;
            // 
            // gridColumn45
            // 
            this.gridColumn45.FieldName = "VALOR_TOTAL_NOTA";
            this.gridColumn45.Name = "gridColumn45";
            this.gridColumn45.Visible = true;
            this.gridColumn45.VisibleIndex = 8;
            // 
            // gridColumn46
            // 
            this.gridColumn46.FieldName = "VALOR_TOTAL_PRODUTO";
            this.gridColumn46.Name = "gridColumn46";
            this.gridColumn46.Visible = true;
            this.gridColumn46.VisibleIndex = 9;
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.CbSupervisor);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.CbVendedor);
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.CbFilial);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.GroupData);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbCliente);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(2, 2);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1439, 113);
            this.PainelFiltro.TabIndex = 2;
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(8, 68);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(55, 13);
            this.labelControl4.TabIndex = 26;
            this.labelControl4.Text = "Supervisor:";
            // 
            // CbSupervisor
            // 
            this.CbSupervisor.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbSupervisor.Location = new System.Drawing.Point(63, 65);
            this.CbSupervisor.Name = "CbSupervisor";
            this.CbSupervisor.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSupervisor.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 60, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOMESUPERVISOR", "Cliente", 500, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSupervisor.Properties.DataSource = this.qrySupervisorBindingSource;
            this.CbSupervisor.Properties.DisplayMember = "NOMESUPERVISOR";
            this.CbSupervisor.Properties.ImmediatePopup = true;
            this.CbSupervisor.Properties.NullText = "";
            this.CbSupervisor.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSupervisor.Properties.PopupWidth = 500;
            this.CbSupervisor.Properties.ValueMember = "CODIGO";
            this.CbSupervisor.Size = new System.Drawing.Size(252, 20);
            this.CbSupervisor.TabIndex = 25;
            // 
            // qrySupervisorBindingSource
            // 
            this.qrySupervisorBindingSource.DataMember = "QrySupervisor";
            this.qrySupervisorBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(8, 42);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(50, 13);
            this.labelControl2.TabIndex = 24;
            this.labelControl2.Text = "Vendedor:";
            // 
            // CbVendedor
            // 
            this.CbVendedor.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbVendedor.Location = new System.Drawing.Point(63, 39);
            this.CbVendedor.Name = "CbVendedor";
            this.CbVendedor.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbVendedor.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 60, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOMEREPRES", "Cliente", 500, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbVendedor.Properties.DataSource = this.qryVendedorBindingSource;
            this.CbVendedor.Properties.DisplayMember = "NOMEREPRES";
            this.CbVendedor.Properties.ImmediatePopup = true;
            this.CbVendedor.Properties.NullText = "";
            this.CbVendedor.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbVendedor.Properties.PopupWidth = 500;
            this.CbVendedor.Properties.ValueMember = "CODIGO";
            this.CbVendedor.Size = new System.Drawing.Size(252, 20);
            this.CbVendedor.TabIndex = 23;
            // 
            // qryVendedorBindingSource
            // 
            this.qryVendedorBindingSource.DataMember = "QryVendedor";
            this.qryVendedorBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(397, 15);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(24, 13);
            this.labelControl8.TabIndex = 22;
            this.labelControl8.Text = "Filial:";
            // 
            // CbFilial
            // 
            this.CbFilial.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFilial.Location = new System.Drawing.Point(427, 12);
            this.CbFilial.Name = "CbFilial";
            this.CbFilial.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFilial.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 40, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Nome", 80, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFilial.Properties.DataSource = this.qryFilialBindingSource;
            this.CbFilial.Properties.DisplayMember = "DESCRICAO";
            this.CbFilial.Properties.ImmediatePopup = true;
            this.CbFilial.Properties.NullText = "";
            this.CbFilial.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbFilial.Properties.PopupWidth = 500;
            this.CbFilial.Properties.ValueMember = "CODIGO";
            this.CbFilial.Size = new System.Drawing.Size(252, 20);
            this.CbFilial.TabIndex = 21;
            // 
            // qryFilialBindingSource
            // 
            this.qryFilialBindingSource.DataMember = "QryFilial";
            this.qryFilialBindingSource.DataSource = this.DsFiltro;
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(1113, 79);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(90, 23);
            this.BtConsulta.TabIndex = 20;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // simpleButton1
            // 
            this.simpleButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.simpleButton1.Image = ((System.Drawing.Image)(resources.GetObject("simpleButton1.Image")));
            this.simpleButton1.Location = new System.Drawing.Point(1232, 14);
            this.simpleButton1.Name = "simpleButton1";
            this.simpleButton1.Size = new System.Drawing.Size(90, 23);
            this.simpleButton1.TabIndex = 12;
            this.simpleButton1.Text = "Imprimir";
            this.simpleButton1.Click += new System.EventHandler(this.simpleButton1_Click);
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1232, 45);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(90, 23);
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
            this.GroupData.Location = new System.Drawing.Point(956, 9);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(248, 66);
            this.GroupData.TabIndex = 4;
            this.GroupData.Text = "Período Emissão";
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(126, 23);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Size = new System.Drawing.Size(48, 13);
            this.labelControl6.TabIndex = 10;
            this.labelControl6.Text = "Data Final";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(7, 23);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(53, 13);
            this.labelControl1.TabIndex = 9;
            this.labelControl1.Text = "Data Inicial";
            // 
            // EdDataFim
            // 
            this.EdDataFim.EditValue = null;
            this.EdDataFim.Location = new System.Drawing.Point(126, 42);
            this.EdDataFim.Name = "EdDataFim";
            this.EdDataFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Size = new System.Drawing.Size(115, 20);
            this.EdDataFim.TabIndex = 9;
            // 
            // EdDataIni
            // 
            this.EdDataIni.EditValue = null;
            this.EdDataIni.Location = new System.Drawing.Point(7, 42);
            this.EdDataIni.Name = "EdDataIni";
            this.EdDataIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Size = new System.Drawing.Size(115, 20);
            this.EdDataIni.TabIndex = 8;
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(1034, 79);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(70, 23);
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
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtDesagrupar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.BtDesagrupar.Location = new System.Drawing.Point(956, 79);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(70, 23);
            this.BtDesagrupar.TabIndex = 10;
            this.BtDesagrupar.Text = "Expandir";
            this.BtDesagrupar.ToolTip = "Desagrupar";
            this.BtDesagrupar.ToolTipTitle = "Desagrupar";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(8, 15);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(37, 13);
            this.labelControl3.TabIndex = 5;
            this.labelControl3.Text = "Cliente:";
            // 
            // CbCliente
            // 
            this.CbCliente.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCliente.Location = new System.Drawing.Point(63, 12);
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
            this.CbCliente.Size = new System.Drawing.Size(252, 20);
            this.CbCliente.TabIndex = 0;
            // 
            // qryClienteBindingSource
            // 
            this.qryClienteBindingSource.DataMember = "QryCliente";
            this.qryClienteBindingSource.DataSource = this.DsFiltro;
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(61, 4);
            // 
            // Fm2434
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1443, 721);
            this.Controls.Add(this.PainelGrid);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Fm2434";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2434] - Relatório de Comissão de Supervisor sobre o Faturamento ";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryMargemContribBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).EndInit();
            this.PainelGrid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).EndInit();
            this.panelControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).EndInit();
            this.tcRelatorio.ResumeLayout(false);
            this.tbRelatorio.ResumeLayout(false);
            this.tbRelatorio1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryResumoVendedorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).EndInit();
            this.tbRelatorio2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryResumoSupervisorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbSupervisor.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrySupervisorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbVendedor.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryVendedorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFilial.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFilialBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).EndInit();
            this.GroupData.ResumeLayout(false);
            this.GroupData.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private DevExpress.DataAccess.Sql.SqlDataSource DsGrid;
        private DevExpress.XtraEditors.PanelControl panelControl1;
        private DevExpress.XtraTab.XtraTabControl tcRelatorio;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView GvMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.SimpleButton BtExcel;
        private DevExpress.XtraEditors.GroupControl GroupData;
        private DevExpress.XtraEditors.LabelControl labelControl6;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDataFim;
        private DevExpress.XtraEditors.DateEdit EdDataIni;
        private DevExpress.XtraEditors.SimpleButton BtAgrupar;
        private DevExpress.XtraEditors.SimpleButton BtDesagrupar;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        private System.Windows.Forms.BindingSource qryMargemContribBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colSUPERVISOR1;
        private DevExpress.XtraGrid.Columns.GridColumn colVENDEDOR1;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_FILIAL1;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL1;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA1;
        private DevExpress.XtraGrid.Columns.GridColumn colNOTA_FISCAL1;
        private DevExpress.XtraGrid.Columns.GridColumn colNAT_OPERACAO1;
        private DevExpress.XtraGrid.Columns.GridColumn colCLIENTE;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_NOTA1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_PRODUTO1;
        private System.Windows.Forms.BindingSource qryFilialBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl8;
        private DevExpress.XtraEditors.LookUpEdit CbFilial;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LookUpEdit CbSupervisor;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.LookUpEdit CbVendedor;
        private System.Windows.Forms.BindingSource qryVendedorBindingSource;
        private System.Windows.Forms.BindingSource qrySupervisorBindingSource;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio1;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private System.Windows.Forms.BindingSource qryResumoVendedorBindingSource;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView2;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn14;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn15;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn16;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn17;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn18;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn19;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn20;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn21;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn22;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn23;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio2;
        private DevExpress.XtraGrid.GridControl gridControl2;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView4;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn37;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn38;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn39;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn40;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn41;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn42;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn43;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn44;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn45;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn46;
        private System.Windows.Forms.BindingSource qryResumoSupervisorBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_VENDEDOR1;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL3;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_NOTA2;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_PRODUTO2;
        private DevExpress.XtraGrid.Columns.GridColumn colBASE_COMISSAO1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_COMISSAO1;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_SUPERVISOR1;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL2;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_NOTA3;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_PRODUTO3;
        private DevExpress.XtraGrid.Columns.GridColumn colBASE_COMISSAO2;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_COMISSAO2;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_SUPERVIDOR;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_FILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA;
        private DevExpress.XtraGrid.Columns.GridColumn colNOTA_FISCAL;
        private DevExpress.XtraGrid.Columns.GridColumn colNAT_OPERACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colCLIENTE1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_NOTA;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_TOTAL_PRODUTO;
        private DevExpress.XtraGrid.Columns.GridColumn colBASE_COMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_COMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colCOMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVENDEDOR;
    }
}
