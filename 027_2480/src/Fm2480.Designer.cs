namespace _2480
{
    partial class Fm2480
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2480));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery9 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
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
            this.colTOMADOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCPF_CNPJ = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCONHECIMENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSERIE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCHAVE_CTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSTATUS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_SITUACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_ORIGEM = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_DESTINO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTOTAL_CTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_TIPO_SERVICO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_TIPO_FRETAMENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CANCELAMENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl12 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipoViagem = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoServicoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl11 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipoFretamento = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoFretamentoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbCidadeDestino = new DevExpress.XtraEditors.LookUpEdit();
            this.qryCidadeDestinoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbCidadeOrigem = new DevExpress.XtraEditors.LookUpEdit();
            this.qryCidadeOrigemBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.CbStatus = new DevExpress.XtraEditors.LookUpEdit();
            this.qryAutorizadaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.edCtefinal = new DevExpress.XtraEditors.TextEdit();
            this.edCteinicial = new DevExpress.XtraEditors.TextEdit();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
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
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoViagem.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoServicoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoFretamento.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoFretamentoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidadeDestino.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryCidadeDestinoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidadeOrigem.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryCidadeOrigemBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbStatus.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryAutorizadaBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edCtefinal.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edCteinicial.Properties)).BeginInit();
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
            this.DsGrid.ConnectionName = "192.168.7.2:1521/XE_Connection";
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
            queryParameter4.Name = "P_CTE_INICIAL";
            queryParameter4.Type = typeof(string);
            queryParameter4.ValueInfo = "-1";
            queryParameter5.Name = "P_CTE_FINAL";
            queryParameter5.Type = typeof(string);
            queryParameter5.ValueInfo = "-1";
            queryParameter6.Name = "P_SITUACAO";
            queryParameter6.Type = typeof(int);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_PRODUTO";
            queryParameter7.Type = typeof(string);
            queryParameter7.ValueInfo = "-1";
            queryParameter8.Name = "P_EMPRESA";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "1";
            queryParameter9.Name = "P_FILIAL";
            queryParameter9.Type = typeof(int);
            queryParameter9.ValueInfo = "0";
            queryParameter10.Name = "P_CIDADE_ORIGEM";
            queryParameter10.Type = typeof(int);
            queryParameter10.ValueInfo = "-1";
            queryParameter11.Name = "P_CIDADE_DESTINO";
            queryParameter11.Type = typeof(int);
            queryParameter11.ValueInfo = "-1";
            queryParameter12.Name = "P_TIPO_FRETAMENTO";
            queryParameter12.Type = typeof(int);
            queryParameter12.ValueInfo = "-1";
            queryParameter13.Name = "P_STATUS";
            queryParameter13.Type = typeof(int);
            queryParameter13.ValueInfo = "-1";
            queryParameter14.Name = "P_TIPO_VIAGEM";
            queryParameter14.Type = typeof(int);
            queryParameter14.ValueInfo = "-1";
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
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
            // 
            // qrySituacaoBindingSource
            // 
            this.qrySituacaoBindingSource.DataMember = "QrySituacao";
            this.qrySituacaoBindingSource.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "203.0.113.10:1521/XE_IXVIMEX";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery2.Name = "QryCliente";
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            customSqlQuery3.Name = "QryProduto";
            customSqlQuery3.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_ENGE_PRODUTO_CADA" +
    "STRO\r\nWHERE TIPO_PRODUTO = \'S\' \r\nUNION ALL\r\nSELECT  \'-1\' , \'TODOS\' FROM DUAL\r\nO" +
    "RDER BY PRODUTO\r\n";
            customSqlQuery4.Name = "QrySituacao";
            customSqlQuery4.Sql = "SELECT \'NORMAL\' situacao , 0 codigo from dual\r\nUNION ALL\r\nSELECT \'CANCELADO\' situa" +
    "cao, 1 codigo from dual\r\nUNION ALL\r\nSELECT \'TODOS\' situacao , -1 codigo FROM DUAL\r" +
    "\nORDER BY 1";
            customSqlQuery5.Name = "QryAutorizada";
            customSqlQuery5.Sql = "SELECT \'AUTORIZADA\' descricao, \'S\' codigo from dual\r\nUNION ALL\r\nSELECT \'NÃO AUTORI" +
    "ZADA\' descricao, \'N\' codigo from dual\r\nUNION ALL\r\nSELECT \'TODOS\' descricao, \'-1\' " +
    "codigo FROM DUAL\r\nORDER BY 1\r\n";
            customSqlQuery6.Name = "QryCidadeOrigem";
            customSqlQuery6.Sql = "SELECT  a.descricao||\'/\'||b.sigla descricao, a.codigo codigo \r\n  FROM sist_cidade" +
    " a, sist_estado b\r\n WHERE a.estado = b.codigo\r\nUNION ALL\r\nSELECT  \'TODAS\' desc" +
    "ricao, -1 CODIGO FROM DUAL\r\nORDER BY 1\r\n";
            customSqlQuery7.Name = "QryCidadeDestino";
            customSqlQuery7.Sql = " SELECT  a.descricao||\'/\'||b.sigla descricao, a.codigo codigo \r\n  FROM sist_cida" +
    "de a, sist_estado b\r\n WHERE a.estado = b.codigo\r\nUNION ALL\r\nSELECT  \'TODAS\' desc" +
    "ricao, -1 CODIGO FROM DUAL\r\nORDER BY 1\r\n";
            customSqlQuery8.Name = "QryTipoFretamento";
            customSqlQuery8.Sql = "SELECT  \'EVENTUAL\' descricao, 1 codigo FROM dual\r\nUNION ALL\r\nSELECT  \'CONTÍNUO\' d" +
    "escricao, 2 codigo FROM dual\r\nUNION ALL\r\nSELECT  \'TODOS\' descricao, -1 CODIGO FROM" +
    " DUAL\r\n";
            customSqlQuery9.Name = "QryTipoServico";
            customSqlQuery9.Sql = resources.GetString("customSqlQuery9.Sql");
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery2,
            customSqlQuery3,
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7,
            customSqlQuery8,
            customSqlQuery9});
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
            this.tcRelatorio.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Top;
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True;
            this.tcRelatorio.Size = new System.Drawing.Size(1435, 566);
            this.tcRelatorio.TabIndex = 3;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.GdMargemContrib);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1429, 538);
            this.tbRelatorio.Text = "CT-e";
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataMember = "QryMargemContrib";
            this.GdMargemContrib.DataSource = this.DsGrid;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.Location = new System.Drawing.Point(0, 0);
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1429, 538);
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
            this.colFILIAL,
            this.colDATA_EMISSAO,
            this.colTOMADOR,
            this.colCPF_CNPJ,
            this.colCONHECIMENTO,
            this.colSERIE,
            this.colCHAVE_CTE,
            this.colSTATUS,
            this.colNOME_SITUACAO,
            this.colTOTAL_CTE,
            this.colNOME_ORIGEM,
            this.colNOME_DESTINO,
            this.colNOME_TIPO_SERVICO,
            this.colNOME_TIPO_FRETAMENTO,
            this.colDATA_CANCELAMENTO});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_RECEITA", null, "{0:c2}")});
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_TIPO_SERVICO, DevExpress.Data.ColumnSortOrder.Ascending)});
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colTOMADOR
            // 
            this.colTOMADOR.Caption = "Cliente";
            this.colTOMADOR.FieldName = "TOMADOR";
            this.colTOMADOR.Name = "colTOMADOR";
            this.colTOMADOR.Visible = true;
            this.colTOMADOR.VisibleIndex = 6;
            this.colTOMADOR.Width = 286;
            // 
            // colCPF_CNPJ
            // 
            this.colCPF_CNPJ.Caption = "CPF/CNPJ";
            this.colCPF_CNPJ.FieldName = "CPF_CNPJ";
            this.colCPF_CNPJ.Name = "colCPF_CNPJ";
            this.colCPF_CNPJ.Visible = true;
            this.colCPF_CNPJ.VisibleIndex = 7;
            this.colCPF_CNPJ.Width = 116;
            // 
            // colCONHECIMENTO
            // 
            this.colCONHECIMENTO.Caption = "CT-e";
            this.colCONHECIMENTO.FieldName = "CONHECIMENTO";
            this.colCONHECIMENTO.Name = "colCONHECIMENTO";
            this.colCONHECIMENTO.Visible = true;
            this.colCONHECIMENTO.VisibleIndex = 2;
            // 
            // colSERIE
            // 
            this.colSERIE.Caption = "Série";
            this.colSERIE.FieldName = "SERIE";
            this.colSERIE.Name = "colSERIE";
            this.colSERIE.Visible = true;
            this.colSERIE.VisibleIndex = 3;
            this.colSERIE.Width = 34;
            // 
            // colFILIAL
            // 
            this.colFILIAL.Caption = "Filial";
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 0;
            this.colFILIAL.Width = 31;
            // 
            // colCHAVE_CTE
            // 
            this.colCHAVE_CTE.Caption = "Chave CT-e";
            this.colCHAVE_CTE.FieldName = "CHAVE_CTE";
            this.colCHAVE_CTE.Name = "colCHAVE_CTE";
            this.colCHAVE_CTE.Visible = true;
            this.colCHAVE_CTE.VisibleIndex = 8;
            this.colCHAVE_CTE.Width = 314;
            // 
            // colSTATUS
            // 
            this.colSTATUS.Caption = "Status";
            this.colSTATUS.FieldName = "STATUS";
            this.colSTATUS.Name = "colSTATUS";
            this.colSTATUS.Visible = true;
            this.colSTATUS.VisibleIndex = 4;
            this.colSTATUS.Width = 109;
            // 
            // colNOME_SITUACAO
            // 
            this.colNOME_SITUACAO.Caption = "Situação";
            this.colNOME_SITUACAO.FieldName = "NOME_SITUACAO";
            this.colNOME_SITUACAO.Name = "colNOME_SITUACAO";
            this.colNOME_SITUACAO.Visible = true;
            this.colNOME_SITUACAO.VisibleIndex = 5;
            this.colNOME_SITUACAO.Width = 131;
            // 
            // colNOME_ORIGEM
            // 
            this.colNOME_ORIGEM.Caption = "Cidade Origem";
            this.colNOME_ORIGEM.FieldName = "NOME_ORIGEM";
            this.colNOME_ORIGEM.Name = "colNOME_ORIGEM";
            this.colNOME_ORIGEM.Visible = true;
            this.colNOME_ORIGEM.VisibleIndex = 10;
            this.colNOME_ORIGEM.Width = 144;
            // 
            // colNOME_DESTINO
            // 
            this.colNOME_DESTINO.Caption = "Cidade Destino";
            this.colNOME_DESTINO.FieldName = "NOME_DESTINO";
            this.colNOME_DESTINO.Name = "colNOME_DESTINO";
            this.colNOME_DESTINO.Visible = true;
            this.colNOME_DESTINO.VisibleIndex = 11;
            this.colNOME_DESTINO.Width = 130;
            // 
            // colTOTAL_CTE
            // 
            this.colTOTAL_CTE.Caption = "Valor CT-e";
            this.colTOTAL_CTE.FieldName = "TOTAL_CTE";
            this.colTOTAL_CTE.Name = "colTOTAL_CTE";
            this.colTOTAL_CTE.Visible = true;
            this.colTOTAL_CTE.VisibleIndex = 9;
            this.colTOTAL_CTE.Width = 101;
            // 
            // colNOME_TIPO_SERVICO
            // 
            this.colNOME_TIPO_SERVICO.Caption = "Tipo Serviço";
            this.colNOME_TIPO_SERVICO.FieldName = "NOME_TIPO_SERVICO";
            this.colNOME_TIPO_SERVICO.Name = "colNOME_TIPO_SERVICO";
            this.colNOME_TIPO_SERVICO.Visible = true;
            this.colNOME_TIPO_SERVICO.VisibleIndex = 12;
            this.colNOME_TIPO_SERVICO.Width = 104;
            // 
            // colNOME_TIPO_FRETAMENTO
            // 
            this.colNOME_TIPO_FRETAMENTO.Caption = "Tipo_fretamento";
            this.colNOME_TIPO_FRETAMENTO.FieldName = "NOME_TIPO_FRETAMENTO";
            this.colNOME_TIPO_FRETAMENTO.Name = "colNOME_TIPO_FRETAMENTO";
            this.colNOME_TIPO_FRETAMENTO.Visible = true;
            this.colNOME_TIPO_FRETAMENTO.VisibleIndex = 13;
            this.colNOME_TIPO_FRETAMENTO.Width = 121;
            // 
            // colDATA_EMISSAO
            // 
            this.colDATA_EMISSAO.Caption = "Emissão";
            this.colDATA_EMISSAO.FieldName = "DATA_EMISSAO";
            this.colDATA_EMISSAO.Name = "colDATA_EMISSAO";
            this.colDATA_EMISSAO.Visible = true;
            this.colDATA_EMISSAO.VisibleIndex = 1;
            this.colDATA_EMISSAO.Width = 76;
            // 
            // colDATA_CANCELAMENTO
            // 
            this.colDATA_CANCELAMENTO.Caption = "Data Cancelamento";
            this.colDATA_CANCELAMENTO.FieldName = "DATA_CANCELAMENTO";
            this.colDATA_CANCELAMENTO.Name = "colDATA_CANCELAMENTO";
            this.colDATA_CANCELAMENTO.Visible = true;
            this.colDATA_CANCELAMENTO.VisibleIndex = 14;
            this.colDATA_CANCELAMENTO.Width = 106;
            // 
            // gridView1
            // 
            this.gridView1.GridControl = this.GdMargemContrib;
            this.gridView1.Name = "gridView1";
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl12);
            this.PainelFiltro.Controls.Add(this.CbTipoViagem);
            this.PainelFiltro.Controls.Add(this.labelControl11);
            this.PainelFiltro.Controls.Add(this.CbTipoFretamento);
            this.PainelFiltro.Controls.Add(this.labelControl10);
            this.PainelFiltro.Controls.Add(this.CbCidadeDestino);
            this.PainelFiltro.Controls.Add(this.labelControl9);
            this.PainelFiltro.Controls.Add(this.CbCidadeOrigem);
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.CbStatus);
            this.PainelFiltro.Controls.Add(this.edCtefinal);
            this.PainelFiltro.Controls.Add(this.edCteinicial);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.labelControl2);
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
            // labelControl12
            // 
            this.labelControl12.Location = new System.Drawing.Point(726, 37);
            this.labelControl12.Name = "labelControl12";
            this.labelControl12.Size = new System.Drawing.Size(62, 13);
            this.labelControl12.TabIndex = 26;
            this.labelControl12.Text = "Tipo Serviço:";
            // 
            // CbTipoViagem
            // 
            this.CbTipoViagem.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbTipoViagem.Location = new System.Drawing.Point(791, 35);
            this.CbTipoViagem.Name = "CbTipoViagem";
            this.CbTipoViagem.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbTipoViagem.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbTipoViagem.Properties.Appearance.Options.UseBackColor = true;
            this.CbTipoViagem.Properties.Appearance.Options.UseForeColor = true;
            this.CbTipoViagem.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipoViagem.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Viagem", 82, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far)});
            this.CbTipoViagem.Properties.DataSource = this.qryTipoServicoBindingSource;
            this.CbTipoViagem.Properties.DisplayMember = "DESCRICAO";
            this.CbTipoViagem.Properties.DropDownRows = 3;
            this.CbTipoViagem.Properties.ImmediatePopup = true;
            this.CbTipoViagem.Properties.NullText = "";
            this.CbTipoViagem.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbTipoViagem.Properties.PopupSizeable = false;
            this.CbTipoViagem.Properties.ValueMember = "CODIGO";
            this.CbTipoViagem.Size = new System.Drawing.Size(229, 20);
            this.CbTipoViagem.TabIndex = 25;
            // 
            // qryTipoServicoBindingSource
            // 
            this.qryTipoServicoBindingSource.DataMember = "QryTipoServico";
            this.qryTipoServicoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl11
            // 
            this.labelControl11.Location = new System.Drawing.Point(705, 13);
            this.labelControl11.Name = "labelControl11";
            this.labelControl11.Size = new System.Drawing.Size(83, 13);
            this.labelControl11.TabIndex = 24;
            this.labelControl11.Text = "Tipo Fretamento:";
            // 
            // CbTipoFretamento
            // 
            this.CbTipoFretamento.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbTipoFretamento.Location = new System.Drawing.Point(791, 10);
            this.CbTipoFretamento.Name = "CbTipoFretamento";
            this.CbTipoFretamento.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbTipoFretamento.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbTipoFretamento.Properties.Appearance.Options.UseBackColor = true;
            this.CbTipoFretamento.Properties.Appearance.Options.UseForeColor = true;
            this.CbTipoFretamento.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipoFretamento.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Fretamento", 82, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far)});
            this.CbTipoFretamento.Properties.DataSource = this.qryTipoFretamentoBindingSource;
            this.CbTipoFretamento.Properties.DisplayMember = "DESCRICAO";
            this.CbTipoFretamento.Properties.DropDownRows = 3;
            this.CbTipoFretamento.Properties.ImmediatePopup = true;
            this.CbTipoFretamento.Properties.NullText = "";
            this.CbTipoFretamento.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbTipoFretamento.Properties.PopupSizeable = false;
            this.CbTipoFretamento.Properties.ValueMember = "CODIGO";
            this.CbTipoFretamento.Size = new System.Drawing.Size(229, 20);
            this.CbTipoFretamento.TabIndex = 23;
            // 
            // qryTipoFretamentoBindingSource
            // 
            this.qryTipoFretamentoBindingSource.DataMember = "QryTipoFretamento";
            this.qryTipoFretamentoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl10
            // 
            this.labelControl10.Location = new System.Drawing.Point(371, 63);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Size = new System.Drawing.Size(76, 13);
            this.labelControl10.TabIndex = 22;
            this.labelControl10.Text = "Cidade Destino:";
            // 
            // CbCidadeDestino
            // 
            this.CbCidadeDestino.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCidadeDestino.Location = new System.Drawing.Point(448, 60);
            this.CbCidadeDestino.Name = "CbCidadeDestino";
            this.CbCidadeDestino.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbCidadeDestino.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbCidadeDestino.Properties.Appearance.Options.UseBackColor = true;
            this.CbCidadeDestino.Properties.Appearance.Options.UseForeColor = true;
            this.CbCidadeDestino.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCidadeDestino.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Cidade", 82, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far)});
            this.CbCidadeDestino.Properties.DataSource = this.qryCidadeDestinoBindingSource;
            this.CbCidadeDestino.Properties.DisplayMember = "DESCRICAO";
            this.CbCidadeDestino.Properties.DropDownRows = 3;
            this.CbCidadeDestino.Properties.ImmediatePopup = true;
            this.CbCidadeDestino.Properties.NullText = "";
            this.CbCidadeDestino.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbCidadeDestino.Properties.PopupSizeable = false;
            this.CbCidadeDestino.Properties.ValueMember = "CODIGO";
            this.CbCidadeDestino.Size = new System.Drawing.Size(229, 20);
            this.CbCidadeDestino.TabIndex = 21;
            // 
            // qryCidadeDestinoBindingSource
            // 
            this.qryCidadeDestinoBindingSource.DataMember = "QryCidadeDestino";
            this.qryCidadeDestinoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(371, 38);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(74, 13);
            this.labelControl9.TabIndex = 20;
            this.labelControl9.Text = "Cidade Origem:";
            // 
            // CbCidadeOrigem
            // 
            this.CbCidadeOrigem.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCidadeOrigem.Location = new System.Drawing.Point(448, 35);
            this.CbCidadeOrigem.Name = "CbCidadeOrigem";
            this.CbCidadeOrigem.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbCidadeOrigem.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbCidadeOrigem.Properties.Appearance.Options.UseBackColor = true;
            this.CbCidadeOrigem.Properties.Appearance.Options.UseForeColor = true;
            this.CbCidadeOrigem.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCidadeOrigem.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Cidade", 82, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far)});
            this.CbCidadeOrigem.Properties.DataSource = this.qryCidadeOrigemBindingSource;
            this.CbCidadeOrigem.Properties.DisplayMember = "DESCRICAO";
            this.CbCidadeOrigem.Properties.DropDownRows = 3;
            this.CbCidadeOrigem.Properties.ImmediatePopup = true;
            this.CbCidadeOrigem.Properties.NullText = "";
            this.CbCidadeOrigem.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbCidadeOrigem.Properties.PopupSizeable = false;
            this.CbCidadeOrigem.Properties.ValueMember = "CODIGO";
            this.CbCidadeOrigem.Size = new System.Drawing.Size(229, 20);
            this.CbCidadeOrigem.TabIndex = 19;
            // 
            // qryCidadeOrigemBindingSource
            // 
            this.qryCidadeOrigemBindingSource.DataMember = "QryCidadeOrigem";
            this.qryCidadeOrigemBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(15, 90);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(35, 13);
            this.labelControl8.TabIndex = 18;
            this.labelControl8.Text = "Status:";
            this.labelControl8.Click += new System.EventHandler(this.labelControl8_Click);
            // 
            // CbStatus
            // 
            this.CbStatus.EditValue = "S";
            this.CbStatus.Location = new System.Drawing.Point(59, 87);
            this.CbStatus.Name = "CbStatus";
            this.CbStatus.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbStatus.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbStatus.Properties.Appearance.Options.UseBackColor = true;
            this.CbStatus.Properties.Appearance.Options.UseForeColor = true;
            this.CbStatus.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbStatus.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 82, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 51, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbStatus.Properties.DataSource = this.qryAutorizadaBindingSource;
            this.CbStatus.Properties.DisplayMember = "DESCRICAO";
            this.CbStatus.Properties.DropDownRows = 3;
            this.CbStatus.Properties.ImmediatePopup = true;
            this.CbStatus.Properties.NullText = "";
            this.CbStatus.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbStatus.Properties.PopupSizeable = false;
            this.CbStatus.Properties.ValueMember = "CODIGO";
            this.CbStatus.Size = new System.Drawing.Size(188, 20);
            this.CbStatus.TabIndex = 17;
            // 
            // qryAutorizadaBindingSource
            // 
            this.qryAutorizadaBindingSource.DataMember = "QryAutorizada";
            this.qryAutorizadaBindingSource.DataSource = this.DsFiltro;
            // 
            // edCtefinal
            // 
            this.edCtefinal.Location = new System.Drawing.Point(602, 11);
            this.edCtefinal.Margin = new System.Windows.Forms.Padding(2);
            this.edCtefinal.Name = "edCtefinal";
            this.edCtefinal.Size = new System.Drawing.Size(75, 20);
            this.edCtefinal.TabIndex = 16;
            // 
            // edCteinicial
            // 
            this.edCteinicial.Location = new System.Drawing.Point(449, 10);
            this.edCteinicial.Margin = new System.Windows.Forms.Padding(2);
            this.edCteinicial.Name = "edCteinicial";
            this.edCteinicial.Size = new System.Drawing.Size(75, 20);
            this.edCteinicial.TabIndex = 15;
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
            this.labelControl7.Location = new System.Drawing.Point(547, 14);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(52, 13);
            this.labelControl7.TabIndex = 14;
            this.labelControl7.Text = "CT-e Final:";
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(389, 13);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(57, 13);
            this.labelControl2.TabIndex = 12;
            this.labelControl2.Text = "CT-e Inicial:";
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
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft;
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
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft;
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
            this.labelControl4.Location = new System.Drawing.Point(7, 41);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(42, 13);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(11, 15);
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
            this.CbSituacao.Location = new System.Drawing.Point(59, 61);
            this.CbSituacao.Name = "CbSituacao";
            this.CbSituacao.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.CbSituacao.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(32)))), ((int)(((byte)(31)))), ((int)(((byte)(53)))));
            this.CbSituacao.Properties.Appearance.Options.UseBackColor = true;
            this.CbSituacao.Properties.Appearance.Options.UseForeColor = true;
            this.CbSituacao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSituacao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("SITUACAO", "Situação", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 51, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far)});
            this.CbSituacao.Properties.DataSource = this.qrySituacaoBindingSource;
            this.CbSituacao.Properties.DisplayMember = "SITUACAO";
            this.CbSituacao.Properties.DropDownRows = 3;
            this.CbSituacao.Properties.ImmediatePopup = true;
            this.CbSituacao.Properties.NullText = "";
            this.CbSituacao.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSituacao.Properties.PopupSizeable = false;
            this.CbSituacao.Properties.ValueMember = "CODIGO";
            this.CbSituacao.Size = new System.Drawing.Size(188, 20);
            this.CbSituacao.TabIndex = 2;
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(59, 37);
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
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(61, 4);
            // 
            // Fm2480
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1443, 687);
            this.Controls.Add(this.PainelGrid);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Fm2480";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2480] - Relatório de Vendas no Período";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2480_Load);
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
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoViagem.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoServicoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoFretamento.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoFretamentoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidadeDestino.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryCidadeDestinoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidadeOrigem.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryCidadeOrigemBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbStatus.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryAutorizadaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edCtefinal.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edCteinicial.Properties)).EndInit();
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
        private DevExpress.XtraTab.XtraTabPage tbRelatorio;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView GvMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.LabelControl labelControl7;
        private DevExpress.XtraEditors.LabelControl labelControl2;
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
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private DevExpress.XtraEditors.TextEdit edCtefinal;
        private DevExpress.XtraEditors.TextEdit edCteinicial;
        private DevExpress.XtraEditors.LabelControl labelControl8;
        private DevExpress.XtraEditors.LookUpEdit CbStatus;
        private System.Windows.Forms.BindingSource qryAutorizadaBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl10;
        private DevExpress.XtraEditors.LookUpEdit CbCidadeDestino;
        private DevExpress.XtraEditors.LabelControl labelControl9;
        private DevExpress.XtraEditors.LookUpEdit CbCidadeOrigem;
        private System.Windows.Forms.BindingSource qryCidadeOrigemBindingSource;
        private System.Windows.Forms.BindingSource qryCidadeDestinoBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl12;
        private DevExpress.XtraEditors.LookUpEdit CbTipoViagem;
        private DevExpress.XtraEditors.LabelControl labelControl11;
        private DevExpress.XtraEditors.LookUpEdit CbTipoFretamento;
        private System.Windows.Forms.BindingSource qryTipoFretamentoBindingSource;
        private System.Windows.Forms.BindingSource qryTipoServicoBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_EMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colTOMADOR;
        private DevExpress.XtraGrid.Columns.GridColumn colCPF_CNPJ;
        private DevExpress.XtraGrid.Columns.GridColumn colCONHECIMENTO;
        private DevExpress.XtraGrid.Columns.GridColumn colSERIE;
        private DevExpress.XtraGrid.Columns.GridColumn colCHAVE_CTE;
        private DevExpress.XtraGrid.Columns.GridColumn colSTATUS;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_SITUACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_ORIGEM;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_DESTINO;
        private DevExpress.XtraGrid.Columns.GridColumn colTOTAL_CTE;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_TIPO_SERVICO;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_TIPO_FRETAMENTO;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_CANCELAMENTO;
    }
}
