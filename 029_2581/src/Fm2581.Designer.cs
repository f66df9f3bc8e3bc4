namespace _2581
{
    partial class Fm2581
    {
        /// <summary>
        /// Variável de designer necessária.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código gerado pelo Windows Form Designer

        /// <summary>
        /// Método necessário para suporte do Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2581));
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters customStringConnectionParameters1 = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESC_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE_ATUAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENDIDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colGIRO_3_MESES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colGIRO_MENSAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colGIRO_SEMANAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colESTOQUE_MAXIMO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colESTOQUE_IDEAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUCAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQUANTIDADE_PRODUZIR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQUANTIDADE_URGENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_VENDA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbFamilia = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFamiliaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.edMargem = new DevExpress.XtraEditors.TextEdit();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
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
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFamiliaBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.edMargem.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery1.Name = "QryMargemContrib";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "1";
            queryParameter2.Name = "P_FILIAL";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            queryParameter3.Name = "P_MARGEM";
            queryParameter3.Type = typeof(int);
            queryParameter3.ValueInfo = "20";
            queryParameter4.Name = "P_DATA_INI";
            queryParameter4.Type = typeof(System.DateTime);
            queryParameter4.ValueInfo = "1900-01-01";
            queryParameter5.Name = "P_DATA_FIM";
            queryParameter5.Type = typeof(System.DateTime);
            queryParameter5.ValueInfo = "2022-01-12";
            queryParameter6.Name = "P_PRODUTO";
            queryParameter6.Type = typeof(string);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_FAMILIA";
            queryParameter7.Type = typeof(string);
            queryParameter7.ValueInfo = "-1";
            customSqlQuery1.Parameters.Add(queryParameter1);
            customSqlQuery1.Parameters.Add(queryParameter2);
            customSqlQuery1.Parameters.Add(queryParameter3);
            customSqlQuery1.Parameters.Add(queryParameter4);
            customSqlQuery1.Parameters.Add(queryParameter5);
            customSqlQuery1.Parameters.Add(queryParameter6);
            customSqlQuery1.Parameters.Add(queryParameter7);
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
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
            this.tcRelatorio.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Far;
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.tcRelatorio.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True;
            this.tcRelatorio.Size = new System.Drawing.Size(1916, 699);
            this.tcRelatorio.TabIndex = 3;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.GdMargemContrib);
            this.tbRelatorio.Margin = new System.Windows.Forms.Padding(4);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1909, 665);
            this.tbRelatorio.Text = "Giro de Estoque";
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
            this.colPRODUTO,
            this.colDESC_PRODUTO,
            this.colUN,
            this.colQTDE_ATUAL,
            this.colVENDIDO,
            this.colGIRO_3_MESES,
            this.colGIRO_MENSAL,
            this.colGIRO_SEMANAL,
            this.colESTOQUE_MAXIMO,
            this.colESTOQUE_IDEAL,
            this.colPRODUCAO,
            this.colQUANTIDADE_PRODUZIR,
            this.colQUANTIDADE_URGENTE,
            this.colULTIMA_VENDA});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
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
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.Caption = "Produto";
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 0;
            this.colPRODUTO.Width = 99;
            // 
            // colDESC_PRODUTO
            // 
            this.colDESC_PRODUTO.Caption = "Descrição Produto";
            this.colDESC_PRODUTO.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO.Name = "colDESC_PRODUTO";
            this.colDESC_PRODUTO.Visible = true;
            this.colDESC_PRODUTO.VisibleIndex = 1;
            this.colDESC_PRODUTO.Width = 450;
            // 
            // colUN
            // 
            this.colUN.FieldName = "UN";
            this.colUN.Name = "colUN";
            this.colUN.Visible = true;
            this.colUN.VisibleIndex = 2;
            this.colUN.Width = 30;
            // 
            // colQTDE_ATUAL
            // 
            this.colQTDE_ATUAL.Caption = "Qtde Atual";
            this.colQTDE_ATUAL.FieldName = "QTDE_ATUAL";
            this.colQTDE_ATUAL.Name = "colQTDE_ATUAL";
            this.colQTDE_ATUAL.Visible = true;
            this.colQTDE_ATUAL.VisibleIndex = 3;
            this.colQTDE_ATUAL.Width = 83;
            // 
            // colVENDIDO
            // 
            this.colVENDIDO.Caption = "Vendido";
            this.colVENDIDO.FieldName = "VENDIDO";
            this.colVENDIDO.Name = "colVENDIDO";
            this.colVENDIDO.Visible = true;
            this.colVENDIDO.VisibleIndex = 4;
            this.colVENDIDO.Width = 69;
            // 
            // colGIRO_3_MESES
            // 
            this.colGIRO_3_MESES.Caption = "Giro 3 meses";
            this.colGIRO_3_MESES.FieldName = "GIRO_3_MESES";
            this.colGIRO_3_MESES.Name = "colGIRO_3_MESES";
            this.colGIRO_3_MESES.OptionsFilter.AllowFilter = false;
            this.colGIRO_3_MESES.Visible = true;
            this.colGIRO_3_MESES.VisibleIndex = 5;
            this.colGIRO_3_MESES.Width = 101;
            // 
            // colGIRO_MENSAL
            // 
            this.colGIRO_MENSAL.Caption = "Giro Mensal";
            this.colGIRO_MENSAL.FieldName = "GIRO_MENSAL";
            this.colGIRO_MENSAL.Name = "colGIRO_MENSAL";
            this.colGIRO_MENSAL.Visible = true;
            this.colGIRO_MENSAL.VisibleIndex = 6;
            this.colGIRO_MENSAL.Width = 89;
            // 
            // colGIRO_SEMANAL
            // 
            this.colGIRO_SEMANAL.Caption = "Giro Semanal";
            this.colGIRO_SEMANAL.FieldName = "GIRO_SEMANAL";
            this.colGIRO_SEMANAL.Name = "colGIRO_SEMANAL";
            this.colGIRO_SEMANAL.Visible = true;
            this.colGIRO_SEMANAL.VisibleIndex = 7;
            this.colGIRO_SEMANAL.Width = 92;
            // 
            // colESTOQUE_MAXIMO
            // 
            this.colESTOQUE_MAXIMO.Caption = "Estoque Máximo";
            this.colESTOQUE_MAXIMO.FieldName = "ESTOQUE_MAXIMO";
            this.colESTOQUE_MAXIMO.Name = "colESTOQUE_MAXIMO";
            this.colESTOQUE_MAXIMO.Visible = true;
            this.colESTOQUE_MAXIMO.VisibleIndex = 8;
            this.colESTOQUE_MAXIMO.Width = 109;
            // 
            // colESTOQUE_IDEAL
            // 
            this.colESTOQUE_IDEAL.Caption = "Estoque Ideal";
            this.colESTOQUE_IDEAL.FieldName = "ESTOQUE_IDEAL";
            this.colESTOQUE_IDEAL.Name = "colESTOQUE_IDEAL";
            this.colESTOQUE_IDEAL.Visible = true;
            this.colESTOQUE_IDEAL.VisibleIndex = 9;
            this.colESTOQUE_IDEAL.Width = 110;
            // 
            // colPRODUCAO
            // 
            this.colPRODUCAO.Caption = "Produção";
            this.colPRODUCAO.FieldName = "PRODUCAO";
            this.colPRODUCAO.Name = "colPRODUCAO";
            this.colPRODUCAO.Visible = true;
            this.colPRODUCAO.VisibleIndex = 10;
            this.colPRODUCAO.Width = 78;
            // 
            // colQUANTIDADE_PRODUZIR
            // 
            this.colQUANTIDADE_PRODUZIR.Caption = "Qtde Produzir";
            this.colQUANTIDADE_PRODUZIR.FieldName = "QUANTIDADE_PRODUZIR";
            this.colQUANTIDADE_PRODUZIR.Name = "colQUANTIDADE_PRODUZIR";
            this.colQUANTIDADE_PRODUZIR.Visible = true;
            this.colQUANTIDADE_PRODUZIR.VisibleIndex = 11;
            this.colQUANTIDADE_PRODUZIR.Width = 134;
            // 
            // colQUANTIDADE_URGENTE
            // 
            this.colQUANTIDADE_URGENTE.Caption = "Qtde Urgente";
            this.colQUANTIDADE_URGENTE.FieldName = "QUANTIDADE_URGENTE";
            this.colQUANTIDADE_URGENTE.Name = "colQUANTIDADE_URGENTE";
            this.colQUANTIDADE_URGENTE.Visible = true;
            this.colQUANTIDADE_URGENTE.VisibleIndex = 12;
            this.colQUANTIDADE_URGENTE.Width = 107;
            // 
            // colULTIMA_VENDA
            // 
            this.colULTIMA_VENDA.Caption = "Última Venda";
            this.colULTIMA_VENDA.FieldName = "ULTIMA_VENDA";
            this.colULTIMA_VENDA.Name = "colULTIMA_VENDA";
            this.colULTIMA_VENDA.Visible = true;
            this.colULTIMA_VENDA.VisibleIndex = 13;
            this.colULTIMA_VENDA.Width = 94;
            // 
            // gridView1
            // 
            this.gridView1.GridControl = this.GdMargemContrib;
            this.gridView1.Name = "gridView1";
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbFamilia);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.edMargem);
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.GroupData);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(2, 2);
            this.PainelFiltro.Margin = new System.Windows.Forms.Padding(4);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1920, 139);
            this.PainelFiltro.TabIndex = 2;
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(10, 61);
            this.labelControl3.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(118, 16);
            this.labelControl3.TabIndex = 19;
            this.labelControl3.Text = "Família de Produtos:";
            // 
            // CbFamilia
            // 
            this.CbFamilia.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFamilia.Location = new System.Drawing.Point(140, 59);
            this.CbFamilia.Margin = new System.Windows.Forms.Padding(4);
            this.CbFamilia.Name = "CbFamilia";
            this.CbFamilia.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFamilia.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Família", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFamilia.Properties.DataSource = this.qryFamiliaBindingSource;
            this.CbFamilia.Properties.DisplayMember = "NOME";
            this.CbFamilia.Properties.ValueMember = "CODIGO";
            this.CbFamilia.Size = new System.Drawing.Size(336, 22);
            this.CbFamilia.TabIndex = 18;
            // 
            // qryFamiliaBindingSource
            // 
            this.qryFamiliaBindingSource.DataMember = "QryFamilia";
            this.qryFamiliaBindingSource.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "Connection";
            customStringConnectionParameters1.ConnectionString = "XpoProvider=Oracle;Data Source=192.168.7.50:1521/WTS;User ID=<USUARIO>;Password=<SENHA>;";
            this.DsFiltro.ConnectionParameters = customStringConnectionParameters1;
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery2.Name = "QryProduto";
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            customSqlQuery3.Name = "QryFamilia";
            queryParameter8.Name = "P_EMPRESA";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "0";
            customSqlQuery3.Parameters.Add(queryParameter8);
            customSqlQuery3.Sql = "select codigo, codigo || \'-\' || nome nome \r\n  from admm_familia_produto \r\n  where" +
    " empresa =  :P_EMPRESA\r\nunion all select -1 codigo, \'Todas as Familias\' nome fr" +
    "om dual \r\n  order by nome\r\n";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery2,
            customSqlQuery3});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(574, 31);
            this.labelControl2.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(52, 16);
            this.labelControl2.TabIndex = 17;
            this.labelControl2.Text = "Margem:";
            // 
            // edMargem
            // 
            this.edMargem.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.edMargem.EditValue = "20";
            this.edMargem.Location = new System.Drawing.Point(630, 27);
            this.edMargem.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.edMargem.Name = "edMargem";
            this.edMargem.Properties.Appearance.Options.UseTextOptions = true;
            this.edMargem.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
            this.edMargem.Size = new System.Drawing.Size(100, 22);
            this.edMargem.TabIndex = 16;
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(75, 31);
            this.labelControl4.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(49, 16);
            this.labelControl4.TabIndex = 15;
            this.labelControl4.Text = "Produto:";
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(140, 27);
            this.CbProduto.Margin = new System.Windows.Forms.Padding(4);
            this.CbProduto.Name = "CbProduto";
            this.CbProduto.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbProduto.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRODUTO", "PRODUTO", 60, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 110, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbProduto.Properties.DataSource = this.qryProdutoBindingSource;
            this.CbProduto.Properties.DisplayMember = "DESCRICAO";
            this.CbProduto.Properties.ImmediatePopup = true;
            this.CbProduto.Properties.NullText = "";
            this.CbProduto.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbProduto.Properties.PopupSizeable = false;
            this.CbProduto.Properties.PopupWidth = 500;
            this.CbProduto.Properties.ValueMember = "PRODUTO";
            this.CbProduto.Size = new System.Drawing.Size(336, 22);
            this.CbProduto.TabIndex = 14;
            // 
            // qryProdutoBindingSource
            // 
            this.qryProdutoBindingSource.DataMember = "QryProduto";
            this.qryProdutoBindingSource.DataSource = this.DsFiltro;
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
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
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
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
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
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(61, 4);
            // 
            // Fm2581
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1924, 846);
            this.Controls.Add(this.PainelGrid);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "Fm2581";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2581] - Relatório de Giro Estoque Produção";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2581_Load);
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
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFamiliaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.edMargem.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).EndInit();
            this.GroupData.ResumeLayout(false);
            this.GroupData.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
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
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private DevExpress.XtraGrid.Columns.GridColumn colPRODUTO;
        private DevExpress.XtraGrid.Columns.GridColumn colDESC_PRODUTO;
        private DevExpress.XtraGrid.Columns.GridColumn colUN;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE_ATUAL;
        private DevExpress.XtraGrid.Columns.GridColumn colVENDIDO;
        private DevExpress.XtraGrid.Columns.GridColumn colGIRO_3_MESES;
        private DevExpress.XtraGrid.Columns.GridColumn colGIRO_MENSAL;
        private DevExpress.XtraGrid.Columns.GridColumn colGIRO_SEMANAL;
        private DevExpress.XtraGrid.Columns.GridColumn colESTOQUE_MAXIMO;
        private DevExpress.XtraGrid.Columns.GridColumn colESTOQUE_IDEAL;
        private DevExpress.XtraGrid.Columns.GridColumn colPRODUCAO;
        private DevExpress.XtraGrid.Columns.GridColumn colQUANTIDADE_PRODUZIR;
        private DevExpress.XtraGrid.Columns.GridColumn colQUANTIDADE_URGENTE;
        private DevExpress.XtraGrid.Columns.GridColumn colULTIMA_VENDA;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.TextEdit edMargem;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.LookUpEdit CbFamilia;
        private System.Windows.Forms.BindingSource qryFamiliaBindingSource;
    }
}
