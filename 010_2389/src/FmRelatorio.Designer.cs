namespace _2389
{
    partial class FmRelatorio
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipoProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qrytipopodutoBindingSource1 = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.CbFamilia = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFamiliaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.CbGrupo = new DevExpress.XtraEditors.LookUpEdit();
            this.qryGrupoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colCODIGO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUNIDADE_USO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colESTOQUE_MAXIMO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colESTOQUE_MINIMO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE_ESTOQUE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_MEDIO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDT_ULT_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_ULT_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrytipopodutoBindingSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFamiliaBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryGrupoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).BeginInit();
            this.PainelGrid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).BeginInit();
            this.tcRelatorio.SuspendLayout();
            this.tbRelatorio.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbTipoProduto);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.CbFamilia);
            this.PainelFiltro.Controls.Add(this.labelControl1);
            this.PainelFiltro.Controls.Add(this.CbGrupo);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(0, 0);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1532, 108);
            this.PainelFiltro.TabIndex = 0;
            this.PainelFiltro.Paint += new System.Windows.Forms.PaintEventHandler(this.PainelFiltro_Paint);
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(386, 60);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(65, 13);
            this.labelControl3.TabIndex = 17;
            this.labelControl3.Text = "Tipo Produto:";
            // 
            // CbTipoProduto
            // 
            this.CbTipoProduto.EditValue = "-1";
            this.CbTipoProduto.Location = new System.Drawing.Point(457, 57);
            this.CbTipoProduto.Name = "CbTipoProduto";
            this.CbTipoProduto.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipoProduto.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbTipoProduto.Properties.DataSource = this.qrytipopodutoBindingSource1;
            this.CbTipoProduto.Properties.DisplayMember = "DESCRICAO";
            this.CbTipoProduto.Properties.ImmediatePopup = true;
            this.CbTipoProduto.Properties.NullText = "";
            this.CbTipoProduto.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbTipoProduto.Properties.PopupSizeable = false;
            this.CbTipoProduto.Properties.PopupWidth = 500;
            this.CbTipoProduto.Properties.ValueMember = "CODIGO";
            this.CbTipoProduto.Size = new System.Drawing.Size(252, 20);
            this.CbTipoProduto.TabIndex = 16;
            // 
            // qrytipopodutoBindingSource1
            // 
            this.qrytipopodutoBindingSource1.DataMember = "Qrytipopoduto";
            this.qrytipopodutoBindingSource1.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery1.Name = "QryProduto";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "0";
            customSqlQuery1.Parameters.Add(queryParameter1);
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            customSqlQuery2.Name = "QryGrupo";
            queryParameter2.Name = "P_EMPRESA";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            customSqlQuery2.Parameters.Add(queryParameter2);
            customSqlQuery2.Sql = "select codigo, nome from admm_grupo\r\nwhere empresa = :P_EMPRESA\r\nUNION ALL\r\nSELECT " +
    " \'-1\' , \'Todos\' FROM DUAL\r\nORDER BY CODIGO\r\n";
            customSqlQuery3.Name = "QryFamilia";
            queryParameter3.Name = "P_EMPRESA";
            queryParameter3.Type = typeof(int);
            queryParameter3.ValueInfo = "0";
            customSqlQuery3.Parameters.Add(queryParameter3);
            customSqlQuery3.Sql = "select codigo, nome from admm_familia_produto\r\nwhere empresa = :P_EMPRESA\r\nUNION ALL" +
    "\r\nSELECT  -1 , \'Todos\' FROM DUAL\r\nORDER BY CODIGO\r\n";
            customSqlQuery4.Name = "Qrytipopoduto";
            customSqlQuery4.Sql = "select codigo, descricao from ENGE_PRODUTO_TIPO\r\nUNION ALL\r\nSELECT  \'-1\' , \'Todos\' " +
    "FROM DUAL\r\nORDER BY CODIGO\r\n";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1,
            customSqlQuery2,
            customSqlQuery3,
            customSqlQuery4});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(416, 32);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(36, 13);
            this.labelControl2.TabIndex = 15;
            this.labelControl2.Text = "Família:";
            // 
            // CbFamilia
            // 
            this.CbFamilia.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFamilia.Location = new System.Drawing.Point(457, 29);
            this.CbFamilia.Name = "CbFamilia";
            this.CbFamilia.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFamilia.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "NOME", 39, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFamilia.Properties.DataSource = this.qryFamiliaBindingSource;
            this.CbFamilia.Properties.DisplayMember = "NOME";
            this.CbFamilia.Properties.ImmediatePopup = true;
            this.CbFamilia.Properties.NullText = "";
            this.CbFamilia.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbFamilia.Properties.PopupSizeable = false;
            this.CbFamilia.Properties.PopupWidth = 500;
            this.CbFamilia.Properties.ValueMember = "CODIGO";
            this.CbFamilia.Size = new System.Drawing.Size(252, 20);
            this.CbFamilia.TabIndex = 14;
            // 
            // qryFamiliaBindingSource
            // 
            this.qryFamiliaBindingSource.DataMember = "QryFamilia";
            this.qryFamiliaBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(5, 60);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(33, 13);
            this.labelControl1.TabIndex = 13;
            this.labelControl1.Text = "Grupo:";
            // 
            // CbGrupo
            // 
            this.CbGrupo.EditValue = "-1";
            this.CbGrupo.Location = new System.Drawing.Point(59, 57);
            this.CbGrupo.Name = "CbGrupo";
            this.CbGrupo.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbGrupo.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "NOME", 39, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbGrupo.Properties.DataSource = this.qryGrupoBindingSource;
            this.CbGrupo.Properties.DisplayMember = "NOME";
            this.CbGrupo.Properties.ImmediatePopup = true;
            this.CbGrupo.Properties.NullText = "";
            this.CbGrupo.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbGrupo.Properties.PopupSizeable = false;
            this.CbGrupo.Properties.PopupWidth = 500;
            this.CbGrupo.Properties.ValueMember = "CODIGO";
            this.CbGrupo.Size = new System.Drawing.Size(252, 20);
            this.CbGrupo.TabIndex = 12;
            // 
            // qryGrupoBindingSource
            // 
            this.qryGrupoBindingSource.DataMember = "QryGrupo";
            this.qryGrupoBindingSource.DataSource = this.DsFiltro;
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(1427, 34);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(90, 23);
            this.BtConsulta.TabIndex = 7;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // simpleButton1
            // 
            this.simpleButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.simpleButton1.Image = ((System.Drawing.Image)(resources.GetObject("simpleButton1.Image")));
            this.simpleButton1.Location = new System.Drawing.Point(1331, 74);
            this.simpleButton1.Name = "simpleButton1";
            this.simpleButton1.Size = new System.Drawing.Size(90, 23);
            this.simpleButton1.TabIndex = 11;
            this.simpleButton1.Text = "Imprimir";
            this.simpleButton1.Click += new System.EventHandler(this.simpleButton1_Click);
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1427, 74);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(90, 23);
            this.BtExcel.TabIndex = 10;
            this.BtExcel.Text = "Gerar Excel";
            this.BtExcel.Click += new System.EventHandler(this.BtExcel_Click);
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft;
            this.BtAgrupar.Location = new System.Drawing.Point(1256, 74);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(69, 23);
            this.BtAgrupar.TabIndex = 9;
            this.BtAgrupar.Text = "Contrair";
            this.BtAgrupar.ToolTip = "Contrair";
            this.BtAgrupar.ToolTipTitle = "Contrair";
            this.BtAgrupar.Click += new System.EventHandler(this.BtAgrupar_Click);
            // 
            // BtDesagrupar
            // 
            this.BtDesagrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtDesagrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtDesagrupar.Image")));
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft;
            this.BtDesagrupar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.BtDesagrupar.Location = new System.Drawing.Point(1180, 74);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(70, 23);
            this.BtDesagrupar.TabIndex = 8;
            this.BtDesagrupar.Text = "Expandir";
            this.BtDesagrupar.ToolTip = "Expandir";
            this.BtDesagrupar.ToolTipTitle = "Expandir";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(5, 34);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(42, 13);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(59, 31);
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
            // PainelGrid
            // 
            this.PainelGrid.Controls.Add(this.GdMargemContrib);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Location = new System.Drawing.Point(0, 0);
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1526, 585);
            this.PainelGrid.TabIndex = 1;
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataMember = "QryRelatorio";
            this.GdMargemContrib.DataSource = this.DsGrid;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.Location = new System.Drawing.Point(2, 2);
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1522, 581);
            this.GdMargemContrib.TabIndex = 0;
            this.GdMargemContrib.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvMargemContrib});
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery5.Name = "QryRelatorio";
            queryParameter4.Name = "P_EMPRESA";
            queryParameter4.Type = typeof(int);
            queryParameter4.ValueInfo = "1";
            queryParameter5.Name = "P_FILIAL";
            queryParameter5.Type = typeof(int);
            queryParameter5.ValueInfo = "6";
            queryParameter6.Name = "P_PRODUTO";
            queryParameter6.Type = typeof(string);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_GRUPO";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "-1";
            queryParameter8.Name = "P_FAMILIA";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "0";
            queryParameter9.Name = "P_TIPO_PRODUTO";
            queryParameter9.Type = typeof(string);
            queryParameter9.ValueInfo = "-1";
            customSqlQuery5.Parameters.Add(queryParameter4);
            customSqlQuery5.Parameters.Add(queryParameter5);
            customSqlQuery5.Parameters.Add(queryParameter6);
            customSqlQuery5.Parameters.Add(queryParameter7);
            customSqlQuery5.Parameters.Add(queryParameter8);
            customSqlQuery5.Parameters.Add(queryParameter9);
            customSqlQuery5.Sql = resources.GetString("customSqlQuery5.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery5});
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
            this.colCODIGO,
            this.colDESCRICAO,
            this.colUNIDADE_USO,
            this.colESTOQUE_MAXIMO,
            this.colESTOQUE_MINIMO,
            this.colQTDE_ESTOQUE,
            this.colPRECO_MEDIO,
            this.colVALOR,
            this.colDT_ULT_COMPRA,
            this.colPRECO_ULT_COMPRA});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_MARGEM", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_IMPOSTOS", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_BONUS", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_COMISSAO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_CUSTO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_FRETE", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_FATURAMENTO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_PROMOTOR", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_ACORDO", null, "{0:c2}")});
            this.GvMargemContrib.Name = "GvMargemContrib";
            this.GvMargemContrib.OptionsBehavior.Editable = false;
            this.GvMargemContrib.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.GvMargemContrib.OptionsSelection.MultiSelect = true;
            this.GvMargemContrib.OptionsView.ColumnAutoWidth = false;
            this.GvMargemContrib.OptionsView.EnableAppearanceEvenRow = true;
            this.GvMargemContrib.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways;
            this.GvMargemContrib.OptionsView.ShowFooter = true;
            this.GvMargemContrib.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colPRECO_ULT_COMPRA, DevExpress.Data.ColumnSortOrder.Ascending)});
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colCODIGO
            // 
            this.colCODIGO.Caption = "Produto";
            this.colCODIGO.FieldName = "CODIGO";
            this.colCODIGO.Name = "colCODIGO";
            this.colCODIGO.Visible = true;
            this.colCODIGO.VisibleIndex = 0;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "Nome Produto";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 1;
            this.colDESCRICAO.Width = 298;
            // 
            // colUNIDADE_USO
            // 
            this.colUNIDADE_USO.Caption = "UN";
            this.colUNIDADE_USO.FieldName = "UNIDADE_USO";
            this.colUNIDADE_USO.Name = "colUNIDADE_USO";
            this.colUNIDADE_USO.Visible = true;
            this.colUNIDADE_USO.VisibleIndex = 2;
            this.colUNIDADE_USO.Width = 43;
            // 
            // colESTOQUE_MAXIMO
            // 
            this.colESTOQUE_MAXIMO.Caption = "Estoque Máximo";
            this.colESTOQUE_MAXIMO.DisplayFormat.FormatString = "N2";
            this.colESTOQUE_MAXIMO.FieldName = "ESTOQUE_MAXIMO";
            this.colESTOQUE_MAXIMO.Name = "colESTOQUE_MAXIMO";
            this.colESTOQUE_MAXIMO.Visible = true;
            this.colESTOQUE_MAXIMO.VisibleIndex = 4;
            this.colESTOQUE_MAXIMO.Width = 90;
            // 
            // colESTOQUE_MINIMO
            // 
            this.colESTOQUE_MINIMO.Caption = "Estoque Mínimo";
            this.colESTOQUE_MINIMO.DisplayFormat.FormatString = "N2";
            this.colESTOQUE_MINIMO.FieldName = "ESTOQUE_MINIMO";
            this.colESTOQUE_MINIMO.Name = "colESTOQUE_MINIMO";
            this.colESTOQUE_MINIMO.Visible = true;
            this.colESTOQUE_MINIMO.VisibleIndex = 3;
            this.colESTOQUE_MINIMO.Width = 84;
            // 
            // colQTDE_ESTOQUE
            // 
            this.colQTDE_ESTOQUE.Caption = "Qtde Estoque";
            this.colQTDE_ESTOQUE.DisplayFormat.FormatString = "N2";
            this.colQTDE_ESTOQUE.FieldName = "QTDE_ESTOQUE";
            this.colQTDE_ESTOQUE.Name = "colQTDE_ESTOQUE";
            this.colQTDE_ESTOQUE.Visible = true;
            this.colQTDE_ESTOQUE.VisibleIndex = 5;
            this.colQTDE_ESTOQUE.Width = 93;
            // 
            // colPRECO_MEDIO
            // 
            this.colPRECO_MEDIO.Caption = "Preço Médio";
            this.colPRECO_MEDIO.DisplayFormat.FormatString = "C2";
            this.colPRECO_MEDIO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_MEDIO.FieldName = "PRECO_MEDIO";
            this.colPRECO_MEDIO.Name = "colPRECO_MEDIO";
            this.colPRECO_MEDIO.Visible = true;
            this.colPRECO_MEDIO.VisibleIndex = 6;
            this.colPRECO_MEDIO.Width = 82;
            // 
            // colVALOR
            // 
            this.colVALOR.Caption = "Valor";
            this.colVALOR.DisplayFormat.FormatString = "C2";
            this.colVALOR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colVALOR.FieldName = "VALOR";
            this.colVALOR.Name = "colVALOR";
            this.colVALOR.Visible = true;
            this.colVALOR.VisibleIndex = 7;
            this.colVALOR.Width = 89;
            // 
            // colDT_ULT_COMPRA
            // 
            this.colDT_ULT_COMPRA.Caption = "Data Ult Compra";
            this.colDT_ULT_COMPRA.FieldName = "DT_ULT_COMPRA";
            this.colDT_ULT_COMPRA.Name = "colDT_ULT_COMPRA";
            this.colDT_ULT_COMPRA.Visible = true;
            this.colDT_ULT_COMPRA.VisibleIndex = 8;
            this.colDT_ULT_COMPRA.Width = 109;
            // 
            // colPRECO_ULT_COMPRA
            // 
            this.colPRECO_ULT_COMPRA.Caption = "Valor Ult Compra";
            this.colPRECO_ULT_COMPRA.DisplayFormat.FormatString = "C2";
            this.colPRECO_ULT_COMPRA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_ULT_COMPRA.FieldName = "PRECO_ULT_COMPRA";
            this.colPRECO_ULT_COMPRA.Name = "colPRECO_ULT_COMPRA";
            this.colPRECO_ULT_COMPRA.Visible = true;
            this.colPRECO_ULT_COMPRA.VisibleIndex = 9;
            this.colPRECO_ULT_COMPRA.Width = 101;
            // 
            // tcRelatorio
            // 
            this.tcRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tcRelatorio.Location = new System.Drawing.Point(0, 108);
            this.tcRelatorio.Name = "tcRelatorio";
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.tcRelatorio.Size = new System.Drawing.Size(1532, 613);
            this.tcRelatorio.TabIndex = 2;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.PainelGrid);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1526, 585);
            this.tbRelatorio.Text = "Relatório";
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // FmRelatorio
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1532, 721);
            this.Controls.Add(this.tcRelatorio);
            this.Controls.Add(this.PainelFiltro);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FmRelatorio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2389] - Relatório de  Produtos e Preço Venda";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoProduto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrytipopodutoBindingSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFamiliaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryGrupoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).EndInit();
            this.PainelGrid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).EndInit();
            this.tcRelatorio.ResumeLayout(false);
            this.tbRelatorio.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView GvMargemContrib;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.SimpleButton BtAgrupar;
        private DevExpress.XtraEditors.SimpleButton BtDesagrupar;
        private DevExpress.XtraEditors.SimpleButton BtExcel;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.DataAccess.Sql.SqlDataSource DsGrid;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private DevExpress.XtraTab.XtraTabControl tcRelatorio;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private DevExpress.XtraGrid.Columns.GridColumn colCODIGO;
        private DevExpress.XtraGrid.Columns.GridColumn colDESCRICAO;
        private DevExpress.XtraGrid.Columns.GridColumn colUNIDADE_USO;
        private DevExpress.XtraGrid.Columns.GridColumn colESTOQUE_MAXIMO;
        private DevExpress.XtraGrid.Columns.GridColumn colESTOQUE_MINIMO;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE_ESTOQUE;
        private DevExpress.XtraGrid.Columns.GridColumn colPRECO_MEDIO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR;
        private DevExpress.XtraGrid.Columns.GridColumn colDT_ULT_COMPRA;
        private DevExpress.XtraGrid.Columns.GridColumn colPRECO_ULT_COMPRA;
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.LookUpEdit CbGrupo;
        private System.Windows.Forms.BindingSource qryGrupoBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.LookUpEdit CbFamilia;
        private System.Windows.Forms.BindingSource qryFamiliaBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.LookUpEdit CbTipoProduto;
        private System.Windows.Forms.BindingSource qrytipopodutoBindingSource1;
    }
}
