namespace _2433
{
    partial class Fm2433
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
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
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2433));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.XtraGrid.GridLevelNode gridLevelNode1 = new DevExpress.XtraGrid.GridLevelNode();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.qryMargemContribBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDATA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colINFORMACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colESTIMATIVA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPROPOSTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPEDIDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colOP = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colREGIAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSEGMENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENDEDOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl13 = new DevExpress.XtraEditors.LabelControl();
            this.CbUsuario = new DevExpress.XtraEditors.LookUpEdit();
            this.qry_UsuarioBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl12 = new DevExpress.XtraEditors.LabelControl();
            this.CbSituacao = new DevExpress.XtraEditors.LookUpEdit();
            this.qry_SituacaoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl11 = new DevExpress.XtraEditors.LabelControl();
            this.CbRegiao = new DevExpress.XtraEditors.LookUpEdit();
            this.qry_RegiaoBindingSource1 = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbRepresentante = new DevExpress.XtraEditors.LookUpEdit();
            this.qry_representanteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbSegmento = new DevExpress.XtraEditors.LookUpEdit();
            this.qry_SegmentoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.edOp = new DevExpress.XtraEditors.TextEdit();
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.edEstimativa = new DevExpress.XtraEditors.TextEdit();
            this.edProposta = new DevExpress.XtraEditors.TextEdit();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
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
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.qry_RegiaoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.colUSUARIO = new DevExpress.XtraGrid.Columns.GridColumn();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).BeginInit();
            this.PainelGrid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).BeginInit();
            this.panelControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).BeginInit();
            this.tcRelatorio.SuspendLayout();
            this.tbRelatorio.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryMargemContribBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbUsuario.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_UsuarioBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_SituacaoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbRegiao.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_RegiaoBindingSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbRepresentante.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_representanteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSegmento.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_SegmentoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edOp.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edEstimativa.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edProposta.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edPedido.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_RegiaoBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "203.0.113.5:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery1.Name = "QryMargemContrib";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "1";
            queryParameter2.Name = "P_FILIAL";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            queryParameter3.Name = "P_DATA_INICIAL";
            queryParameter3.Type = typeof(System.DateTime);
            queryParameter3.ValueInfo = "2018-01-01";
            queryParameter4.Name = "P_DATA_FINAL";
            queryParameter4.Type = typeof(System.DateTime);
            queryParameter4.ValueInfo = "2019-01-01";
            queryParameter5.Name = "P_PRODUTO";
            queryParameter5.Type = typeof(string);
            queryParameter5.ValueInfo = "-1";
            queryParameter6.Name = "P_PROPOSTA";
            queryParameter6.Type = typeof(string);
            queryParameter7.Name = "P_ESTIMATIVA";
            queryParameter7.Type = typeof(string);
            queryParameter8.Name = "P_CLIENTE";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "-1";
            queryParameter9.Name = "P_PEDIDO";
            queryParameter9.Type = typeof(string);
            queryParameter10.Name = "P_OP";
            queryParameter10.Type = typeof(string);
            queryParameter11.Name = "P_REGIAO";
            queryParameter11.Type = typeof(string);
            queryParameter11.ValueInfo = "-1";
            queryParameter12.Name = "P_REPRESENTANTE";
            queryParameter12.Type = typeof(int);
            queryParameter12.ValueInfo = "-1";
            queryParameter13.Name = "P_SEGMENTO";
            queryParameter13.Type = typeof(int);
            queryParameter13.ValueInfo = "-1";
            queryParameter14.Name = "P_SITUACAO";
            queryParameter14.Type = typeof(int);
            queryParameter14.ValueInfo = "-1";
            queryParameter15.Name = "P_USUARIO";
            queryParameter15.Type = typeof(int);
            queryParameter15.ValueInfo = "-1";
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
            customSqlQuery1.Parameters.Add(queryParameter14);
            customSqlQuery1.Parameters.Add(queryParameter15);
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery2.Name = "QryCliente";
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            customSqlQuery3.Name = "QryProduto";
            customSqlQuery3.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_ENGE_PRODUTO_CADA" +
    "STRO\r\nWHERE TIPO_PRODUTO = \'V\' \r\nUNION ALL\r\nSELECT  \'-1\' , \'Todos\' FROM DUAL\r\n" +
    "ORDER BY PRODUTO\r\n";
            customSqlQuery4.Name = "Qry_Situacao";
            customSqlQuery4.Sql = resources.GetString("customSqlQuery4.Sql");
            customSqlQuery5.Name = "Qry_Regiao";
            customSqlQuery5.Sql = "select regiao codigo, nome descricao from coml_regiao\r\nunion all\r\nselect \'-1\' codig" +
    "o, \'Todos\' descricao from dual\r\norder by 2\r\n";
            customSqlQuery6.Name = "Qry_Segmento";
            customSqlQuery6.Sql = "select codigo, descricao from coml_tipo_cliente\r\nunion all\r\nselect -1 codigo, \'Todos" +
    "\' descricao from dual\r\norder by 2";
            customSqlQuery7.Name = "Qry_representante";
            customSqlQuery7.Sql = "select codigo, nome descricao from V_COML_REPRES\r\nwhere baixa is null\r\nunion all\r\nselect" +
    " -1 codigo, \'Todos\' descricao from dual";
            customSqlQuery8.Name = "Qry_Usuario";
            customSqlQuery8.Sql = "select codigo, login descricao from sist_usuario\r\nwhere ativo = \'S\'\r\nunion all\r\nselec" +
    "t -1 codigo, \'Todos\' descricao from dual ";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery2,
            customSqlQuery3,
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7,
            customSqlQuery8});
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
            this.tbRelatorio});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.GdMargemContrib);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1429, 572);
            this.tbRelatorio.Text = "Follow-up";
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
            // 
            // qryMargemContribBindingSource
            // 
            this.qryMargemContribBindingSource.DataMember = "QryMargemContrib";
            this.qryMargemContribBindingSource.DataSource = this.DsGrid;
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
            this.colDATA,
            this.colCLIENTE,
            this.colPRODUTO,
            this.colINFORMACAO,
            this.colESTIMATIVA,
            this.colPROPOSTA,
            this.colPEDIDO,
            this.colOP,
            this.colREGIAO,
            this.colSEGMENTO,
            this.colSITUACAO,
            this.colVENDEDOR,
            this.colUSUARIO,
            this.colVALOR});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupCount = 1;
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colDATA, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colUSUARIO, DevExpress.Data.ColumnSortOrder.Ascending)});
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colDATA
            // 
            this.colDATA.Caption = "Data";
            this.colDATA.FieldName = "DATA";
            this.colDATA.Name = "colDATA";
            this.colDATA.Visible = true;
            this.colDATA.VisibleIndex = 2;
            this.colDATA.Width = 138;
            // 
            // colCLIENTE
            // 
            this.colCLIENTE.Caption = "Cliente";
            this.colCLIENTE.FieldName = "CLIENTE";
            this.colCLIENTE.Name = "colCLIENTE";
            this.colCLIENTE.Visible = true;
            this.colCLIENTE.VisibleIndex = 0;
            this.colCLIENTE.Width = 218;
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.Caption = "Produto";
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 1;
            this.colPRODUTO.Width = 273;
            // 
            // colINFORMACAO
            // 
            this.colINFORMACAO.Caption = "Informação";
            this.colINFORMACAO.FieldName = "INFORMACAO";
            this.colINFORMACAO.Name = "colINFORMACAO";
            this.colINFORMACAO.Visible = true;
            this.colINFORMACAO.VisibleIndex = 2;
            this.colINFORMACAO.Width = 289;
            // 
            // colESTIMATIVA
            // 
            this.colESTIMATIVA.Caption = "Estimativa";
            this.colESTIMATIVA.FieldName = "ESTIMATIVA";
            this.colESTIMATIVA.Name = "colESTIMATIVA";
            this.colESTIMATIVA.Visible = true;
            this.colESTIMATIVA.VisibleIndex = 3;
            this.colESTIMATIVA.Width = 65;
            // 
            // colPROPOSTA
            // 
            this.colPROPOSTA.Caption = "Proposta";
            this.colPROPOSTA.FieldName = "PROPOSTA";
            this.colPROPOSTA.Name = "colPROPOSTA";
            this.colPROPOSTA.Visible = true;
            this.colPROPOSTA.VisibleIndex = 4;
            this.colPROPOSTA.Width = 62;
            // 
            // colPEDIDO
            // 
            this.colPEDIDO.Caption = "Pedido";
            this.colPEDIDO.FieldName = "PEDIDO";
            this.colPEDIDO.Name = "colPEDIDO";
            this.colPEDIDO.Visible = true;
            this.colPEDIDO.VisibleIndex = 6;
            this.colPEDIDO.Width = 60;
            // 
            // colOP
            // 
            this.colOP.Caption = "OP";
            this.colOP.FieldName = "OP";
            this.colOP.Name = "colOP";
            this.colOP.Visible = true;
            this.colOP.VisibleIndex = 5;
            this.colOP.Width = 77;
            // 
            // colREGIAO
            // 
            this.colREGIAO.Caption = "Região";
            this.colREGIAO.FieldName = "REGIAO";
            this.colREGIAO.Name = "colREGIAO";
            this.colREGIAO.Visible = true;
            this.colREGIAO.VisibleIndex = 7;
            this.colREGIAO.Width = 121;
            // 
            // colSEGMENTO
            // 
            this.colSEGMENTO.Caption = "Segmento";
            this.colSEGMENTO.FieldName = "SEGMENTO";
            this.colSEGMENTO.Name = "colSEGMENTO";
            this.colSEGMENTO.Visible = true;
            this.colSEGMENTO.VisibleIndex = 8;
            this.colSEGMENTO.Width = 121;
            // 
            // colSITUACAO
            // 
            this.colSITUACAO.Caption = "Situação";
            this.colSITUACAO.FieldName = "SITUACAO";
            this.colSITUACAO.Name = "colSITUACAO";
            this.colSITUACAO.Visible = true;
            this.colSITUACAO.VisibleIndex = 9;
            this.colSITUACAO.Width = 98;
            // 
            // colVENDEDOR
            // 
            this.colVENDEDOR.Caption = "Vendedor";
            this.colVENDEDOR.FieldName = "VENDEDOR";
            this.colVENDEDOR.Name = "colVENDEDOR";
            this.colVENDEDOR.Visible = true;
            this.colVENDEDOR.VisibleIndex = 10;
            this.colVENDEDOR.Width = 149;
            // 
            // colVALOR
            // 
            this.colVALOR.Caption = "Valor";
            this.colVALOR.DisplayFormat.FormatString = "{0:C2}";
            this.colVALOR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR.FieldName = "VALOR";
            this.colVALOR.Name = "colVALOR";
            this.colVALOR.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR", "{0:C2}")});
            this.colVALOR.Visible = true;
            this.colVALOR.VisibleIndex = 12;
            this.colVALOR.Width = 135;
            // 
            // gridView1
            // 
            this.gridView1.GridControl = this.GdMargemContrib;
            this.gridView1.Name = "gridView1";
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl13);
            this.PainelFiltro.Controls.Add(this.CbUsuario);
            this.PainelFiltro.Controls.Add(this.labelControl12);
            this.PainelFiltro.Controls.Add(this.CbSituacao);
            this.PainelFiltro.Controls.Add(this.labelControl11);
            this.PainelFiltro.Controls.Add(this.CbRegiao);
            this.PainelFiltro.Controls.Add(this.labelControl10);
            this.PainelFiltro.Controls.Add(this.CbRepresentante);
            this.PainelFiltro.Controls.Add(this.labelControl9);
            this.PainelFiltro.Controls.Add(this.CbSegmento);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.edOp);
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.labelControl5);
            this.PainelFiltro.Controls.Add(this.edEstimativa);
            this.PainelFiltro.Controls.Add(this.edProposta);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.edPedido);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.GroupData);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            this.PainelFiltro.Controls.Add(this.CbCliente);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(2, 2);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1439, 113);
            this.PainelFiltro.TabIndex = 2;
            // 
            // labelControl13
            // 
            this.labelControl13.Location = new System.Drawing.Point(327, 65);
            this.labelControl13.Name = "labelControl13";
            this.labelControl13.Size = new System.Drawing.Size(89, 13);
            this.labelControl13.TabIndex = 30;
            this.labelControl13.Text = "Usuário Follow-up:";
            // 
            // CbUsuario
            // 
            this.CbUsuario.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbUsuario.Location = new System.Drawing.Point(418, 63);
            this.CbUsuario.Name = "CbUsuario";
            this.CbUsuario.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbUsuario.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição"),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código")});
            this.CbUsuario.Properties.DataSource = this.qry_UsuarioBindingSource;
            this.CbUsuario.Properties.DisplayMember = "DESCRICAO";
            this.CbUsuario.Properties.ImmediatePopup = true;
            this.CbUsuario.Properties.NullText = "";
            this.CbUsuario.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbUsuario.Properties.PopupWidth = 500;
            this.CbUsuario.Properties.ValueMember = "CODIGO";
            this.CbUsuario.Size = new System.Drawing.Size(300, 20);
            this.CbUsuario.TabIndex = 6;
            // 
            // qry_UsuarioBindingSource
            // 
            this.qry_UsuarioBindingSource.DataMember = "Qry_Usuario";
            this.qry_UsuarioBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl12
            // 
            this.labelControl12.Location = new System.Drawing.Point(364, 40);
            this.labelControl12.Name = "labelControl12";
            this.labelControl12.Size = new System.Drawing.Size(52, 13);
            this.labelControl12.TabIndex = 28;
            this.labelControl12.Text = "Segmento:";
            // 
            // CbSituacao
            // 
            this.CbSituacao.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbSituacao.Location = new System.Drawing.Point(59, 87);
            this.CbSituacao.Name = "CbSituacao";
            this.CbSituacao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSituacao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 15, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSituacao.Properties.DataSource = this.qry_SituacaoBindingSource;
            this.CbSituacao.Properties.DisplayMember = "DESCRICAO";
            this.CbSituacao.Properties.ImmediatePopup = true;
            this.CbSituacao.Properties.NullText = "";
            this.CbSituacao.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSituacao.Properties.PopupWidth = 500;
            this.CbSituacao.Properties.ValueMember = "CODIGO";
            this.CbSituacao.Size = new System.Drawing.Size(252, 20);
            this.CbSituacao.TabIndex = 3;
            // 
            // qry_SituacaoBindingSource
            // 
            this.qry_SituacaoBindingSource.DataMember = "Qry_Situacao";
            this.qry_SituacaoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl11
            // 
            this.labelControl11.Location = new System.Drawing.Point(16, 66);
            this.labelControl11.Name = "labelControl11";
            this.labelControl11.Size = new System.Drawing.Size(37, 13);
            this.labelControl11.TabIndex = 26;
            this.labelControl11.Text = "Região:";
            // 
            // CbRegiao
            // 
            this.CbRegiao.EditValue = "-1";
            this.CbRegiao.Location = new System.Drawing.Point(59, 63);
            this.CbRegiao.Name = "CbRegiao";
            this.CbRegiao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbRegiao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbRegiao.Properties.DataSource = this.qry_RegiaoBindingSource1;
            this.CbRegiao.Properties.DisplayMember = "DESCRICAO";
            this.CbRegiao.Properties.ImmediatePopup = true;
            this.CbRegiao.Properties.NullText = "";
            this.CbRegiao.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbRegiao.Properties.PopupWidth = 500;
            this.CbRegiao.Properties.ValueMember = "CODIGO";
            this.CbRegiao.Size = new System.Drawing.Size(252, 20);
            this.CbRegiao.TabIndex = 2;
            // 
            // qry_RegiaoBindingSource1
            // 
            this.qry_RegiaoBindingSource1.DataMember = "Qry_Regiao";
            this.qry_RegiaoBindingSource1.DataSource = this.DsFiltro;
            // 
            // labelControl10
            // 
            this.labelControl10.Location = new System.Drawing.Point(339, 15);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Size = new System.Drawing.Size(76, 13);
            this.labelControl10.TabIndex = 24;
            this.labelControl10.Text = "Representante:";
            // 
            // CbRepresentante
            // 
            this.CbRepresentante.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbRepresentante.Location = new System.Drawing.Point(418, 12);
            this.CbRepresentante.Name = "CbRepresentante";
            this.CbRepresentante.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbRepresentante.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", 15, "CODIGO"),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", 100, "DESCRICAO")});
            this.CbRepresentante.Properties.DataSource = this.qry_representanteBindingSource;
            this.CbRepresentante.Properties.DisplayMember = "DESCRICAO";
            this.CbRepresentante.Properties.ImmediatePopup = true;
            this.CbRepresentante.Properties.NullText = "";
            this.CbRepresentante.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbRepresentante.Properties.PopupWidth = 500;
            this.CbRepresentante.Properties.ValueMember = "CODIGO";
            this.CbRepresentante.Size = new System.Drawing.Size(300, 20);
            this.CbRepresentante.TabIndex = 4;
            // 
            // qry_representanteBindingSource
            // 
            this.qry_representanteBindingSource.DataMember = "Qry_representante";
            this.qry_representanteBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(8, 91);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(45, 13);
            this.labelControl9.TabIndex = 22;
            this.labelControl9.Text = "Situação:";
            // 
            // CbSegmento
            // 
            this.CbSegmento.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbSegmento.Location = new System.Drawing.Point(418, 38);
            this.CbSegmento.Name = "CbSegmento";
            this.CbSegmento.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSegmento.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", 15, "codigo"),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", 100, "Descricao")});
            this.CbSegmento.Properties.DataSource = this.qry_SegmentoBindingSource;
            this.CbSegmento.Properties.DisplayMember = "DESCRICAO";
            this.CbSegmento.Properties.ImmediatePopup = true;
            this.CbSegmento.Properties.NullText = "";
            this.CbSegmento.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSegmento.Properties.PopupWidth = 500;
            this.CbSegmento.Properties.ValueMember = "CODIGO";
            this.CbSegmento.Size = new System.Drawing.Size(300, 20);
            this.CbSegmento.TabIndex = 5;
            // 
            // qry_SegmentoBindingSource
            // 
            this.qry_SegmentoBindingSource.DataMember = "Qry_Segmento";
            this.qry_SegmentoBindingSource.DataSource = this.DsFiltro;
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(1038, 79);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(90, 23);
            this.BtConsulta.TabIndex = 15;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(776, 40);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(18, 13);
            this.labelControl8.TabIndex = 19;
            this.labelControl8.Text = "OP:";
            // 
            // edOp
            // 
            this.edOp.EditValue = "";
            this.edOp.Location = new System.Drawing.Point(801, 37);
            this.edOp.Name = "edOp";
            this.edOp.Size = new System.Drawing.Size(66, 20);
            this.edOp.TabIndex = 8;
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(741, 91);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(53, 13);
            this.labelControl7.TabIndex = 17;
            this.labelControl7.Text = "Estimativa:";
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(747, 66);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(47, 13);
            this.labelControl5.TabIndex = 16;
            this.labelControl5.Text = "Proposta:";
            // 
            // edEstimativa
            // 
            this.edEstimativa.EditValue = "";
            this.edEstimativa.Location = new System.Drawing.Point(801, 87);
            this.edEstimativa.Name = "edEstimativa";
            this.edEstimativa.Size = new System.Drawing.Size(66, 20);
            this.edEstimativa.TabIndex = 10;
            // 
            // edProposta
            // 
            this.edProposta.EditValue = "";
            this.edProposta.Location = new System.Drawing.Point(801, 62);
            this.edProposta.Name = "edProposta";
            this.edProposta.Size = new System.Drawing.Size(66, 20);
            this.edProposta.TabIndex = 9;
            // 
            // simpleButton1
            // 
            this.simpleButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.simpleButton1.Image = ((System.Drawing.Image)(resources.GetObject("simpleButton1.Image")));
            this.simpleButton1.Location = new System.Drawing.Point(1139, 14);
            this.simpleButton1.Name = "simpleButton1";
            this.simpleButton1.Size = new System.Drawing.Size(90, 23);
            this.simpleButton1.TabIndex = 16;
            this.simpleButton1.Text = "Imprimir";
            this.simpleButton1.Click += new System.EventHandler(this.simpleButton1_Click);
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(759, 15);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(36, 13);
            this.labelControl2.TabIndex = 12;
            this.labelControl2.Text = "Pedido:";
            // 
            // edPedido
            // 
            this.edPedido.EditValue = "";
            this.edPedido.Location = new System.Drawing.Point(801, 12);
            this.edPedido.Name = "edPedido";
            this.edPedido.Size = new System.Drawing.Size(66, 20);
            this.edPedido.TabIndex = 7;
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1139, 45);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(90, 23);
            this.BtExcel.TabIndex = 17;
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
            this.GroupData.Location = new System.Drawing.Point(880, 9);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(248, 66);
            this.GroupData.TabIndex = 4;
            this.GroupData.Text = "Período Follow-up ";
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
            this.EdDataFim.TabIndex = 12;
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
            this.EdDataIni.TabIndex = 11;
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(958, 79);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(70, 23);
            this.BtAgrupar.TabIndex = 14;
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
            this.BtDesagrupar.Location = new System.Drawing.Point(880, 79);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(70, 23);
            this.BtDesagrupar.TabIndex = 13;
            this.BtDesagrupar.Text = "Expandir";
            this.BtDesagrupar.ToolTip = "Desagrupar";
            this.BtDesagrupar.ToolTipTitle = "Desagrupar";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(11, 40);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(42, 13);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(15, 14);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(37, 13);
            this.labelControl3.TabIndex = 5;
            this.labelControl3.Text = "Cliente:";
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(59, 38);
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
            this.CbProduto.Size = new System.Drawing.Size(252, 20);
            this.CbProduto.TabIndex = 1;
            // 
            // qryProdutoBindingSource
            // 
            this.qryProdutoBindingSource.DataMember = "QryProduto";
            this.qryProdutoBindingSource.DataSource = this.DsFiltro;
            // 
            // CbCliente
            // 
            this.CbCliente.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCliente.Location = new System.Drawing.Point(59, 12);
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
            // qry_RegiaoBindingSource
            // 
            this.qry_RegiaoBindingSource.DataMember = "Qry_Regiao";
            this.qry_RegiaoBindingSource.DataSource = this.DsFiltro;
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(61, 4);
            // 
            // colUSUARIO
            // 
            this.colUSUARIO.Caption = "Usuário Follow-up";
            this.colUSUARIO.FieldName = "USUARIO";
            this.colUSUARIO.Name = "colUSUARIO";
            this.colUSUARIO.Visible = true;
            this.colUSUARIO.VisibleIndex = 11;
            this.colUSUARIO.Width = 112;
            // 
            // Fm2433
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1443, 721);
            this.Controls.Add(this.PainelGrid);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Fm2433";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2433] - Relatório de Follow-up ";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).EndInit();
            this.PainelGrid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).EndInit();
            this.panelControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).EndInit();
            this.tcRelatorio.ResumeLayout(false);
            this.tbRelatorio.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryMargemContribBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbUsuario.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_UsuarioBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_SituacaoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbRegiao.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_RegiaoBindingSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbRepresentante.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_representanteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSegmento.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_SegmentoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edOp.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edEstimativa.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edProposta.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edPedido.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).EndInit();
            this.GroupData.ResumeLayout(false);
            this.GroupData.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qry_RegiaoBindingSource)).EndInit();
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

        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.TextEdit edPedido;
        private DevExpress.XtraEditors.SimpleButton BtExcel;
        private DevExpress.XtraEditors.GroupControl GroupData;
        private DevExpress.XtraEditors.LabelControl labelControl6;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDataFim;
        private DevExpress.XtraEditors.DateEdit EdDataIni;
        private DevExpress.XtraEditors.SimpleButton BtAgrupar;
        private DevExpress.XtraEditors.SimpleButton BtDesagrupar;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private DevExpress.XtraGrid.Columns.GridColumn colCLIENTE;
        private DevExpress.XtraGrid.Columns.GridColumn colOP;
        private DevExpress.XtraGrid.Columns.GridColumn colPEDIDO;
        private DevExpress.XtraGrid.Columns.GridColumn colPRODUTO;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA;
        private DevExpress.XtraGrid.Columns.GridColumn colINFORMACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colESTIMATIVA;
        private DevExpress.XtraGrid.Columns.GridColumn colPROPOSTA;
        private DevExpress.XtraEditors.LabelControl labelControl8;
        private DevExpress.XtraEditors.TextEdit edOp;
        private DevExpress.XtraEditors.LabelControl labelControl7;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.TextEdit edEstimativa;
        private DevExpress.XtraEditors.TextEdit edProposta;
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private System.Windows.Forms.BindingSource qryMargemContribBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl12;
        private DevExpress.XtraEditors.LookUpEdit CbSituacao;
        private DevExpress.XtraEditors.LabelControl labelControl11;
        private DevExpress.XtraEditors.LookUpEdit CbRegiao;
        private DevExpress.XtraEditors.LabelControl labelControl10;
        private DevExpress.XtraEditors.LookUpEdit CbRepresentante;
        private DevExpress.XtraEditors.LabelControl labelControl9;
        private DevExpress.XtraEditors.LookUpEdit CbSegmento;
        private System.Windows.Forms.BindingSource qry_RegiaoBindingSource;
        private System.Windows.Forms.BindingSource qry_SituacaoBindingSource;
        private System.Windows.Forms.BindingSource qry_representanteBindingSource;
        private System.Windows.Forms.BindingSource qry_SegmentoBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colREGIAO;
        private DevExpress.XtraGrid.Columns.GridColumn colSEGMENTO;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVENDEDOR;
        private System.Windows.Forms.BindingSource qry_RegiaoBindingSource1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR;
        private DevExpress.XtraEditors.LabelControl labelControl13;
        private DevExpress.XtraEditors.LookUpEdit CbUsuario;
        private System.Windows.Forms.BindingSource qry_UsuarioBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colUSUARIO;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
    }
}
