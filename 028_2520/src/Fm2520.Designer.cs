namespace _2520
{
    partial class Fm2520
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2520));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter12 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter13 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter16 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter17 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter18 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter19 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.qrySituacaoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio2 = new DevExpress.XtraTab.XtraTabPage();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.gridView2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colFILIAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCONTRATO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CONTRATO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_CLIENTE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCNPJ = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colENDERECO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBAIRRO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCEP = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCOBRAR_AT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colOBS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colANO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNUMERO_ART = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_MENSAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ANUAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_OBRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_VENCIMENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colATUALIZADO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNUMERO_PARADA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCAPACIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView3 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.tbRelatorio3 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.gridView4 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMPRESA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCONTRATO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CONTRATO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_CLIENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView5 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipo = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoRelatorioBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.groupControl1 = new DevExpress.XtraEditors.GroupControl();
            this.labelControl12 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl13 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataEncFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataEncIni = new DevExpress.XtraEditors.DateEdit();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.edContrato = new DevExpress.XtraEditors.TextEdit();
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
            this.qryFaturamentoMesBindingSource = new System.Windows.Forms.BindingSource(this.components);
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
            this.tbRelatorio2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).BeginInit();
            this.tbRelatorio3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoRelatorioBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edContrato.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoMesBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "localhost:1521/XE_Connection";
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
            queryParameter4.Name = "P_CONTRATO";
            queryParameter4.Type = typeof(string);
            queryParameter4.ValueInfo = "-1";
            queryParameter5.Name = "P_SITUACAO";
            queryParameter5.Type = typeof(int);
            queryParameter5.ValueInfo = "-1";
            queryParameter6.Name = "P_PRODUTO";
            queryParameter6.Type = typeof(string);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_EMPRESA";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "1";
            queryParameter8.Name = "P_FILIAL";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "0";
            queryParameter9.Name = "P_DATA_ENC_INI";
            queryParameter9.Type = typeof(System.DateTime);
            queryParameter9.ValueInfo = "2018-01-01";
            queryParameter10.Name = "P_DATA_ENC_FIM";
            queryParameter10.Type = typeof(System.DateTime);
            queryParameter10.ValueInfo = "2019-01-01";
            queryParameter11.Name = "P_TIPO";
            queryParameter11.Type = typeof(string);
            queryParameter11.ValueInfo = "-1";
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
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            customSqlQuery2.Name = "QryFaturamentoMes";
            queryParameter12.Name = "P_EMPRESA";
            queryParameter12.Type = typeof(int);
            queryParameter12.ValueInfo = "1";
            queryParameter13.Name = "P_FILIAL";
            queryParameter13.Type = typeof(int);
            queryParameter13.ValueInfo = "0";
            queryParameter14.Name = "P_SITUACAO";
            queryParameter14.Type = typeof(int);
            queryParameter14.ValueInfo = "-1";
            queryParameter15.Name = "P_CONTRATO";
            queryParameter15.Type = typeof(string);
            queryParameter15.ValueInfo = "-1";
            queryParameter16.Name = "P_PRODUTO";
            queryParameter16.Type = typeof(string);
            queryParameter16.ValueInfo = "-1";
            queryParameter17.Name = "P_CLIENTE";
            queryParameter17.Type = typeof(int);
            queryParameter17.ValueInfo = "-1";
            queryParameter18.Name = "P_DATA_ENC_INI";
            queryParameter18.Type = typeof(System.DateTime);
            queryParameter18.ValueInfo = "2018-01-01";
            queryParameter19.Name = "P_DATA_ENC_FIM";
            queryParameter19.Type = typeof(System.DateTime);
            queryParameter19.ValueInfo = "2019-01-01";
            customSqlQuery2.Parameters.Add(queryParameter12);
            customSqlQuery2.Parameters.Add(queryParameter13);
            customSqlQuery2.Parameters.Add(queryParameter14);
            customSqlQuery2.Parameters.Add(queryParameter15);
            customSqlQuery2.Parameters.Add(queryParameter16);
            customSqlQuery2.Parameters.Add(queryParameter17);
            customSqlQuery2.Parameters.Add(queryParameter18);
            customSqlQuery2.Parameters.Add(queryParameter19);
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1,
            customSqlQuery2});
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
            customSqlQuery3.Name = "QryCliente";
            customSqlQuery3.Sql = resources.GetString("customSqlQuery3.Sql");
            customSqlQuery4.Name = "QryProduto";
            customSqlQuery4.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_ENGE_PRODUTO_CADASTRO\r\nWHERE TIPO_PRODUTO = \'V\' \r\nUNION ALL\r\nSELECT  \'-1\' , \'TODOS\' FROM DUAL\r\nORDER BY PRODUTO\r\n";
            customSqlQuery5.Name = "QrySituacao";
            customSqlQuery5.Sql = "SELECT \'ATIVO\' situacao , 1 codigo from dual\r\nUNION ALL\r\nSELECT \'INATIVO\' situacao, 2 codigo from dual\r\nUNION ALL\r\nSELECT \'TODOS\' situacao , -1 codigo FROM DUAL\r\nORDER BY 1";
            customSqlQuery6.Name = "QryTipoRelatorio";
            customSqlQuery6.Sql = "SELECT \'Montagem\' tipo , \'0\' codigo from dual\r\nUNION ALL\r\nSELECT \'Manutenção\' tipo, \'1\'codigo from dual\r\nUNION ALL\r\nSELECT \'Todos\' tipo , \'-1\' codigo FROM DUAL\r\n\r\n\r\n";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery3,
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6});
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
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1443, 687);
            this.PainelGrid.TabIndex = 1;
            // 
            // panelControl1
            // 
            this.panelControl1.Controls.Add(this.tcRelatorio);
            this.panelControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelControl1.Location = new System.Drawing.Point(2, 115);
            this.panelControl1.Name = "panelControl1";
            this.panelControl1.Size = new System.Drawing.Size(1439, 570);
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
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio2;
            this.tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True;
            this.tcRelatorio.Size = new System.Drawing.Size(1435, 566);
            this.tcRelatorio.TabIndex = 3;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio2,
            this.tbRelatorio3});
            // 
            // tbRelatorio2
            // 
            this.tbRelatorio2.Controls.Add(this.GdMargemContrib);
            this.tbRelatorio2.Name = "tbRelatorio2";
            this.tbRelatorio2.Size = new System.Drawing.Size(1429, 538);
            this.tbRelatorio2.Text = "Relatório de Contratos ART";
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataMember = "QryMargemContrib";
            this.GdMargemContrib.DataSource = this.DsGrid;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.Location = new System.Drawing.Point(0, 0);
            this.GdMargemContrib.MainView = this.gridView2;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1429, 538);
            this.GdMargemContrib.TabIndex = 2;
            this.GdMargemContrib.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView2,
            this.gridView3});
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
            this.colFILIAL1,
            this.colCONTRATO1,
            this.colDATA_CONTRATO1,
            this.colNOME_CLIENTE1,
            this.colCNPJ,
            this.colENDERECO,
            this.colBAIRRO,
            this.colCIDADE,
            this.colCEP,
            this.colCOBRAR_AT,
            this.colOBS,
            this.colTIPO,
            this.colANO,
            this.colNUMERO_ART,
            this.colVALOR_MENSAL,
            this.colVALOR_ANUAL,
            this.colVALOR_OBRA,
            this.colDATA_VENCIMENTO,
            this.colATUALIZADO,
            this.colDESCRICAO,
            this.colNUMERO_PARADA,
            this.colCAPACIDADE,
            this.colQTDE});
            this.gridView2.GridControl = this.GdMargemContrib;
            this.gridView2.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", null, "")});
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colDESCRICAO, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colFILIAL1
            // 
            this.colFILIAL1.Caption = "Filial";
            this.colFILIAL1.FieldName = "FILIAL";
            this.colFILIAL1.Name = "colFILIAL1";
            this.colFILIAL1.Visible = true;
            this.colFILIAL1.VisibleIndex = 0;
            this.colFILIAL1.Width = 39;
            // 
            // colCONTRATO1
            // 
            this.colCONTRATO1.Caption = "Contrato";
            this.colCONTRATO1.FieldName = "CONTRATO";
            this.colCONTRATO1.Name = "colCONTRATO1";
            this.colCONTRATO1.Visible = true;
            this.colCONTRATO1.VisibleIndex = 1;
            this.colCONTRATO1.Width = 76;
            // 
            // colDATA_CONTRATO1
            // 
            this.colDATA_CONTRATO1.Caption = "Data Contrato";
            this.colDATA_CONTRATO1.FieldName = "DATA_CONTRATO";
            this.colDATA_CONTRATO1.Name = "colDATA_CONTRATO1";
            this.colDATA_CONTRATO1.Visible = true;
            this.colDATA_CONTRATO1.VisibleIndex = 2;
            this.colDATA_CONTRATO1.Width = 109;
            // 
            // colNOME_CLIENTE1
            // 
            this.colNOME_CLIENTE1.Caption = "Nome Cliente";
            this.colNOME_CLIENTE1.FieldName = "NOME_CLIENTE";
            this.colNOME_CLIENTE1.Name = "colNOME_CLIENTE1";
            this.colNOME_CLIENTE1.Visible = true;
            this.colNOME_CLIENTE1.VisibleIndex = 3;
            this.colNOME_CLIENTE1.Width = 209;
            // 
            // colCNPJ
            // 
            this.colCNPJ.Caption = "CNPJ/CPF";
            this.colCNPJ.FieldName = "CNPJ";
            this.colCNPJ.Name = "colCNPJ";
            this.colCNPJ.Visible = true;
            this.colCNPJ.VisibleIndex = 4;
            this.colCNPJ.Width = 123;
            // 
            // colENDERECO
            // 
            this.colENDERECO.Caption = "Endereço";
            this.colENDERECO.FieldName = "ENDERECO";
            this.colENDERECO.Name = "colENDERECO";
            this.colENDERECO.Visible = true;
            this.colENDERECO.VisibleIndex = 5;
            this.colENDERECO.Width = 220;
            // 
            // colBAIRRO
            // 
            this.colBAIRRO.Caption = "Bairro";
            this.colBAIRRO.FieldName = "BAIRRO";
            this.colBAIRRO.Name = "colBAIRRO";
            this.colBAIRRO.Visible = true;
            this.colBAIRRO.VisibleIndex = 6;
            this.colBAIRRO.Width = 118;
            // 
            // colCIDADE
            // 
            this.colCIDADE.Caption = "Cidade";
            this.colCIDADE.FieldName = "CIDADE";
            this.colCIDADE.Name = "colCIDADE";
            this.colCIDADE.Visible = true;
            this.colCIDADE.VisibleIndex = 7;
            this.colCIDADE.Width = 128;
            // 
            // colCEP
            // 
            this.colCEP.FieldName = "CEP";
            this.colCEP.Name = "colCEP";
            this.colCEP.Visible = true;
            this.colCEP.VisibleIndex = 8;
            // 
            // colCOBRAR_AT
            // 
            this.colCOBRAR_AT.Caption = "Cobrar Art";
            this.colCOBRAR_AT.CustomizationCaption = "Gerado Cobrança";
            this.colCOBRAR_AT.FieldName = "COBRAR_AT";
            this.colCOBRAR_AT.Name = "colCOBRAR_AT";
            this.colCOBRAR_AT.Visible = true;
            this.colCOBRAR_AT.VisibleIndex = 9;
            this.colCOBRAR_AT.Width = 74;
            // 
            // colOBS
            // 
            this.colOBS.Caption = "Observação";
            this.colOBS.FieldName = "OBS";
            this.colOBS.Name = "colOBS";
            this.colOBS.Visible = true;
            this.colOBS.VisibleIndex = 10;
            this.colOBS.Width = 226;
            // 
            // colTIPO
            // 
            this.colTIPO.Caption = "Tipo Serviço";
            this.colTIPO.FieldName = "TIPO";
            this.colTIPO.Name = "colTIPO";
            this.colTIPO.Visible = true;
            this.colTIPO.VisibleIndex = 18;
            this.colTIPO.Width = 88;
            // 
            // colANO
            // 
            this.colANO.Caption = "Ano";
            this.colANO.FieldName = "ANO";
            this.colANO.Name = "colANO";
            this.colANO.Visible = true;
            this.colANO.VisibleIndex = 11;
            this.colANO.Width = 42;
            // 
            // colNUMERO_ART
            // 
            this.colNUMERO_ART.Caption = "Número ART";
            this.colNUMERO_ART.FieldName = "NUMERO_ART";
            this.colNUMERO_ART.Name = "colNUMERO_ART";
            this.colNUMERO_ART.Visible = true;
            this.colNUMERO_ART.VisibleIndex = 12;
            this.colNUMERO_ART.Width = 94;
            // 
            // colVALOR_MENSAL
            // 
            this.colVALOR_MENSAL.Caption = "Valor Mensal";
            this.colVALOR_MENSAL.DisplayFormat.FormatString = "C2";
            this.colVALOR_MENSAL.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_MENSAL.FieldName = "VALOR_MENSAL";
            this.colVALOR_MENSAL.Name = "colVALOR_MENSAL";
            this.colVALOR_MENSAL.Visible = true;
            this.colVALOR_MENSAL.VisibleIndex = 13;
            this.colVALOR_MENSAL.Width = 111;
            // 
            // colVALOR_ANUAL
            // 
            this.colVALOR_ANUAL.Caption = "Valor Anual";
            this.colVALOR_ANUAL.DisplayFormat.FormatString = "C2";
            this.colVALOR_ANUAL.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ANUAL.FieldName = "VALOR_ANUAL";
            this.colVALOR_ANUAL.Name = "colVALOR_ANUAL";
            this.colVALOR_ANUAL.Visible = true;
            this.colVALOR_ANUAL.VisibleIndex = 14;
            this.colVALOR_ANUAL.Width = 92;
            // 
            // colVALOR_OBRA
            // 
            this.colVALOR_OBRA.Caption = "Valor Obra";
            this.colVALOR_OBRA.DisplayFormat.FormatString = "C2";
            this.colVALOR_OBRA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_OBRA.FieldName = "VALOR_OBRA";
            this.colVALOR_OBRA.Name = "colVALOR_OBRA";
            this.colVALOR_OBRA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_OBRA", "{0:C2}")});
            this.colVALOR_OBRA.Visible = true;
            this.colVALOR_OBRA.VisibleIndex = 15;
            this.colVALOR_OBRA.Width = 100;
            // 
            // colDATA_VENCIMENTO
            // 
            this.colDATA_VENCIMENTO.Caption = "Vencimento";
            this.colDATA_VENCIMENTO.FieldName = "DATA_VENCIMENTO";
            this.colDATA_VENCIMENTO.Name = "colDATA_VENCIMENTO";
            this.colDATA_VENCIMENTO.Visible = true;
            this.colDATA_VENCIMENTO.VisibleIndex = 16;
            this.colDATA_VENCIMENTO.Width = 118;
            // 
            // colATUALIZADO
            // 
            this.colATUALIZADO.Caption = "Gerado Cobrança";
            this.colATUALIZADO.CustomizationCaption = "Cobrar ART";
            this.colATUALIZADO.FieldName = "ATUALIZADO";
            this.colATUALIZADO.Name = "colATUALIZADO";
            this.colATUALIZADO.Visible = true;
            this.colATUALIZADO.VisibleIndex = 17;
            this.colATUALIZADO.Width = 105;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "Produto";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 19;
            this.colDESCRICAO.Width = 183;
            // 
            // colNUMERO_PARADA
            // 
            this.colNUMERO_PARADA.Caption = "Número Parada";
            this.colNUMERO_PARADA.FieldName = "NUMERO_PARADA";
            this.colNUMERO_PARADA.Name = "colNUMERO_PARADA";
            this.colNUMERO_PARADA.Visible = true;
            this.colNUMERO_PARADA.VisibleIndex = 21;
            this.colNUMERO_PARADA.Width = 105;
            // 
            // colCAPACIDADE
            // 
            this.colCAPACIDADE.Caption = "Capacidade";
            this.colCAPACIDADE.FieldName = "CAPACIDADE";
            this.colCAPACIDADE.Name = "colCAPACIDADE";
            this.colCAPACIDADE.Visible = true;
            this.colCAPACIDADE.VisibleIndex = 22;
            this.colCAPACIDADE.Width = 85;
            // 
            // colQTDE
            // 
            this.colQTDE.Caption = "Qtde";
            this.colQTDE.FieldName = "QTDE";
            this.colQTDE.Name = "colQTDE";
            this.colQTDE.Visible = true;
            this.colQTDE.VisibleIndex = 20;
            // 
            // gridView3
            // 
            this.gridView3.GridControl = this.GdMargemContrib;
            this.gridView3.Name = "gridView3";
            // 
            // tbRelatorio3
            // 
            this.tbRelatorio3.Controls.Add(this.gridControl1);
            this.tbRelatorio3.Margin = new System.Windows.Forms.Padding(2);
            this.tbRelatorio3.Name = "tbRelatorio3";
            this.tbRelatorio3.Size = new System.Drawing.Size(1429, 538);
            this.tbRelatorio3.Text = "Relatório de Contratos Sem Art";
            // 
            // gridControl1
            // 
            this.gridControl1.DataMember = "QryFaturamentoMes";
            this.gridControl1.DataSource = this.DsGrid;
            this.gridControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl1.Location = new System.Drawing.Point(0, 0);
            this.gridControl1.MainView = this.gridView4;
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.Size = new System.Drawing.Size(1429, 538);
            this.gridControl1.TabIndex = 3;
            this.gridControl1.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView4,
            this.gridView5});
            this.gridControl1.Click += new System.EventHandler(this.gridControl2_Click);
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
            this.colEMPRESA,
            this.colFILIAL,
            this.colCONTRATO,
            this.colDATA_CONTRATO,
            this.colNOME_CLIENTE,
            this.colPRODUTO});
            this.gridView4.GridControl = this.gridControl1;
            this.gridView4.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FATURADO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PERCENT", null, "")});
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colPRODUTO, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colEMPRESA
            // 
            this.colEMPRESA.FieldName = "EMPRESA";
            this.colEMPRESA.Name = "colEMPRESA";
            this.colEMPRESA.Visible = true;
            this.colEMPRESA.VisibleIndex = 0;
            this.colEMPRESA.Width = 58;
            // 
            // colFILIAL
            // 
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 1;
            this.colFILIAL.Width = 42;
            // 
            // colCONTRATO
            // 
            this.colCONTRATO.FieldName = "CONTRATO";
            this.colCONTRATO.Name = "colCONTRATO";
            this.colCONTRATO.Visible = true;
            this.colCONTRATO.VisibleIndex = 2;
            // 
            // colDATA_CONTRATO
            // 
            this.colDATA_CONTRATO.FieldName = "DATA_CONTRATO";
            this.colDATA_CONTRATO.Name = "colDATA_CONTRATO";
            this.colDATA_CONTRATO.Visible = true;
            this.colDATA_CONTRATO.VisibleIndex = 3;
            this.colDATA_CONTRATO.Width = 97;
            // 
            // colNOME_CLIENTE
            // 
            this.colNOME_CLIENTE.FieldName = "NOME_CLIENTE";
            this.colNOME_CLIENTE.Name = "colNOME_CLIENTE";
            this.colNOME_CLIENTE.Visible = true;
            this.colNOME_CLIENTE.VisibleIndex = 4;
            this.colNOME_CLIENTE.Width = 321;
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 5;
            this.colPRODUTO.Width = 305;
            // 
            // gridView5
            // 
            this.gridView5.GridControl = this.gridControl1;
            this.gridView5.Name = "gridView5";
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.CbTipo);
            this.PainelFiltro.Controls.Add(this.groupControl1);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.edContrato);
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
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1439, 113);
            this.PainelFiltro.TabIndex = 2;
            // 
            // labelControl2
            // 
            this.labelControl2.LineVisible = true;
            this.labelControl2.Location = new System.Drawing.Point(377, 41);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(70, 13);
            this.labelControl2.TabIndex = 16;
            this.labelControl2.Text = "Tipo Contrato:";
            this.labelControl2.Click += new System.EventHandler(this.labelControl2_Click);
            // 
            // CbTipo
            // 
            this.CbTipo.EditValue = "-1";
            this.CbTipo.Location = new System.Drawing.Point(452, 38);
            this.CbTipo.Name = "CbTipo";
            this.CbTipo.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbTipo.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(32, 31, 53);
            this.CbTipo.Properties.Appearance.Options.UseBackColor = true;
            this.CbTipo.Properties.Appearance.Options.UseForeColor = true;
            this.CbTipo.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipo.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("TIPO", "TIPO", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbTipo.Properties.DataSource = this.qryTipoRelatorioBindingSource;
            this.CbTipo.Properties.DisplayMember = "TIPO";
            this.CbTipo.Properties.DropDownRows = 3;
            this.CbTipo.Properties.ImmediatePopup = true;
            this.CbTipo.Properties.NullText = "";
            this.CbTipo.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbTipo.Properties.PopupSizeable = false;
            this.CbTipo.Properties.ValueMember = "CODIGO";
            this.CbTipo.Size = new System.Drawing.Size(100, 20);
            this.CbTipo.TabIndex = 15;
            this.CbTipo.EditValueChanged += new System.EventHandler(this.CbTipo_EditValueChanged);
            // 
            // qryTipoRelatorioBindingSource
            // 
            this.qryTipoRelatorioBindingSource.DataMember = "QryTipoRelatorio";
            this.qryTipoRelatorioBindingSource.DataSource = this.DsFiltro;
            // 
            // groupControl1
            // 
            this.groupControl1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupControl1.Controls.Add(this.labelControl12);
            this.groupControl1.Controls.Add(this.labelControl13);
            this.groupControl1.Controls.Add(this.EdDataEncFim);
            this.groupControl1.Controls.Add(this.EdDataEncIni);
            this.groupControl1.Location = new System.Drawing.Point(831, 13);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(248, 66);
            this.groupControl1.TabIndex = 11;
            this.groupControl1.Text = "Período de Encerramento";
            // 
            // labelControl12
            // 
            this.labelControl12.Location = new System.Drawing.Point(126, 23);
            this.labelControl12.Name = "labelControl12";
            this.labelControl12.Size = new System.Drawing.Size(48, 13);
            this.labelControl12.TabIndex = 10;
            this.labelControl12.Text = "Data Final";
            // 
            // labelControl13
            // 
            this.labelControl13.Location = new System.Drawing.Point(7, 23);
            this.labelControl13.Name = "labelControl13";
            this.labelControl13.Size = new System.Drawing.Size(53, 13);
            this.labelControl13.TabIndex = 9;
            this.labelControl13.Text = "Data Inicial";
            // 
            // EdDataEncFim
            // 
            this.EdDataEncFim.EditValue = null;
            this.EdDataEncFim.Location = new System.Drawing.Point(126, 42);
            this.EdDataEncFim.Name = "EdDataEncFim";
            this.EdDataEncFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncFim.Size = new System.Drawing.Size(115, 20);
            this.EdDataEncFim.TabIndex = 9;
            // 
            // EdDataEncIni
            // 
            this.EdDataEncIni.EditValue = null;
            this.EdDataEncIni.Location = new System.Drawing.Point(7, 42);
            this.EdDataEncIni.Name = "EdDataEncIni";
            this.EdDataEncIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataEncIni.Size = new System.Drawing.Size(115, 20);
            this.EdDataEncIni.TabIndex = 8;
            // 
            // simpleButton1
            // 
            this.simpleButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.simpleButton1.Image = ((System.Drawing.Image)(resources.GetObject("simpleButton1.Image")));
            this.simpleButton1.Location = new System.Drawing.Point(1346, 24);
            this.simpleButton1.Name = "simpleButton1";
            this.simpleButton1.Size = new System.Drawing.Size(90, 23);
            this.simpleButton1.TabIndex = 12;
            this.simpleButton1.Text = "Imprimir";
            this.simpleButton1.Click += new System.EventHandler(this.simpleButton1_Click);
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(400, 15);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(47, 13);
            this.labelControl7.TabIndex = 14;
            this.labelControl7.Text = "Contrato:";
            // 
            // edContrato
            // 
            this.edContrato.EditValue = "";
            this.edContrato.Location = new System.Drawing.Point(452, 12);
            this.edContrato.Name = "edContrato";
            this.edContrato.Size = new System.Drawing.Size(100, 20);
            this.edContrato.TabIndex = 4;
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1346, 53);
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
            this.GroupData.Location = new System.Drawing.Point(1087, 13);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(248, 66);
            this.GroupData.TabIndex = 4;
            this.GroupData.Text = "Período de Emissão";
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
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(1165, 83);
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
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter;
            this.BtDesagrupar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.BtDesagrupar.Location = new System.Drawing.Point(1087, 83);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(70, 23);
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
            this.BtConsulta.Location = new System.Drawing.Point(1242, 83);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(90, 23);
            this.BtConsulta.TabIndex = 9;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(5, 67);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(45, 13);
            this.labelControl5.TabIndex = 7;
            this.labelControl5.Text = "Situação:";
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(5, 41);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(42, 13);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(5, 15);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(37, 13);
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
            this.CbSituacao.Location = new System.Drawing.Point(59, 64);
            this.CbSituacao.Name = "CbSituacao";
            this.CbSituacao.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbSituacao.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(32, 31, 53);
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
            this.CbSituacao.Size = new System.Drawing.Size(100, 20);
            this.CbSituacao.TabIndex = 2;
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
            // qryFaturamentoMesBindingSource
            // 
            this.qryFaturamentoMesBindingSource.DataMember = "QryFaturamentoMes";
            this.qryFaturamentoMesBindingSource.DataSource = this.DsGrid;
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(61, 4);
            // 
            // Fm2520
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1443, 687);
            this.Controls.Add(this.PainelGrid);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Fm2520";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2520] - Relatório de Vendas no Período";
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
            this.tbRelatorio2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).EndInit();
            this.tbRelatorio3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoRelatorioBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            this.groupControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataEncIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edContrato.Properties)).EndInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.qryFaturamentoMesBindingSource)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private System.Windows.Forms.BindingSource qrySituacaoBindingSource;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private DevExpress.DataAccess.Sql.SqlDataSource DsGrid;
        private DevExpress.XtraEditors.PanelControl panelControl1;
        private DevExpress.XtraTab.XtraTabControl tcRelatorio;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio2;
        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.LabelControl labelControl7;
        private DevExpress.XtraEditors.TextEdit edContrato;
        private DevExpress.XtraEditors.SimpleButton BtExcel;
        private DevExpress.XtraEditors.GroupControl GroupData;
        private DevExpress.XtraEditors.LabelControl labelControl6;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDataFim;
        private DevExpress.XtraEditors.DateEdit EdDataIni;
        private DevExpress.XtraEditors.SimpleButton BtAgrupar;
        private DevExpress.XtraEditors.SimpleButton BtDesagrupar;
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.LookUpEdit CbSituacao;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private System.Windows.Forms.BindingSource qryFaturamentoMesBindingSource;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView2;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView3;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio3;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView4;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView5;
        private System.Windows.Forms.BindingSource qryProdutoMesBindingSource;
        private System.Windows.Forms.BindingSource qryFaturamentoGrupoEconomicoBindingSource;
        private System.Windows.Forms.BindingSource qryDespesasMesBindingSource;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraEditors.LabelControl labelControl12;
        private DevExpress.XtraEditors.LabelControl labelControl13;
        private DevExpress.XtraEditors.DateEdit EdDataEncFim;
        private DevExpress.XtraEditors.DateEdit EdDataEncIni;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.LookUpEdit CbTipo;
        private System.Windows.Forms.BindingSource qryTipoRelatorioBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colEMPRESA;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colCONTRATO;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_CLIENTE;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_CONTRATO;
        private DevExpress.XtraGrid.Columns.GridColumn colPRODUTO;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL1;
        private DevExpress.XtraGrid.Columns.GridColumn colCONTRATO1;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_CLIENTE1;
        private DevExpress.XtraGrid.Columns.GridColumn colCNPJ;
        private DevExpress.XtraGrid.Columns.GridColumn colENDERECO;
        private DevExpress.XtraGrid.Columns.GridColumn colCEP;
        private DevExpress.XtraGrid.Columns.GridColumn colBAIRRO;
        private DevExpress.XtraGrid.Columns.GridColumn colCIDADE;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_CONTRATO1;
        private DevExpress.XtraGrid.Columns.GridColumn colCOBRAR_AT;
        private DevExpress.XtraGrid.Columns.GridColumn colOBS;
        private DevExpress.XtraGrid.Columns.GridColumn colANO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_MENSAL;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_ANUAL;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_OBRA;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_VENCIMENTO;
        private DevExpress.XtraGrid.Columns.GridColumn colATUALIZADO;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO;
        private DevExpress.XtraGrid.Columns.GridColumn colNUMERO_ART;
        private DevExpress.XtraGrid.Columns.GridColumn colDESCRICAO;
        private DevExpress.XtraGrid.Columns.GridColumn colNUMERO_PARADA;
        private DevExpress.XtraGrid.Columns.GridColumn colCAPACIDADE;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE;
    }
}
