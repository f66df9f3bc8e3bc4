namespace _2417
{
    partial class FmRelatorio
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

        private void InitializeComponent()
        {
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery9 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery10 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery11 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery12 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery13 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery14 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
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
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbFilialEsc = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFilialEscBindingSource = new System.Windows.Forms.BindingSource();
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipo = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.CbTecnico = new DevExpress.XtraEditors.LookUpEdit();
            this.qryOperadorBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.CbSituacao = new DevExpress.XtraEditors.LookUpEdit();
            this.qrySituacaoBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.TxtOS = new DevExpress.XtraEditors.TextEdit();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.TxtPedido = new DevExpress.XtraEditors.TextEdit();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource();
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource();
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.qryRelatorioBindingSource = new System.Windows.Forms.BindingSource();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colTIPO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPEDIDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCHAMADA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ITEM = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_TECNICO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbFilialEsc.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFilialEscBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTecnico.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryOperadorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrySituacaoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOS.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPedido.Properties)).BeginInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).BeginInit();
            this.PainelGrid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryRelatorioBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).BeginInit();
            this.tcRelatorio.SuspendLayout();
            this.tbRelatorio.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl10);
            this.PainelFiltro.Controls.Add(this.CbFilialEsc);
            this.PainelFiltro.Controls.Add(this.labelControl9);
            this.PainelFiltro.Controls.Add(this.CbTipo);
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.CbTecnico);
            this.PainelFiltro.Controls.Add(this.labelControl5);
            this.PainelFiltro.Controls.Add(this.CbSituacao);
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.TxtOS);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.TxtPedido);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.GroupData);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            this.PainelFiltro.Controls.Add(this.CbCliente);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(0, 0);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1485, 112);
            this.PainelFiltro.TabIndex = 0;
            // 
            // labelControl10
            // 
            this.labelControl10.Location = new System.Drawing.Point(599, 18);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Size = new System.Drawing.Size(24, 13);
            this.labelControl10.TabIndex = 24;
            this.labelControl10.Text = "Filial:";
            this.labelControl10.Click += new System.EventHandler(this.labelControl10_Click);
            // 
            // CbFilialEsc
            // 
            this.CbFilialEsc.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFilialEsc.Location = new System.Drawing.Point(637, 13);
            this.CbFilialEsc.Name = "CbFilialEsc";
            this.CbFilialEsc.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFilialEsc.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFilialEsc.Properties.DataSource = this.qryFilialEscBindingSource;
            this.CbFilialEsc.Properties.DisplayMember = "DESCRICAO";
            this.CbFilialEsc.Properties.ImmediatePopup = true;
            this.CbFilialEsc.Properties.NullText = "";
            this.CbFilialEsc.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbFilialEsc.Properties.PopupSizeable = false;
            this.CbFilialEsc.Properties.PopupWidth = 500;
            this.CbFilialEsc.Properties.ValueMember = "CODIGO";
            this.CbFilialEsc.Size = new System.Drawing.Size(252, 20);
            this.CbFilialEsc.TabIndex = 23;
            // 
            // qryFilialEscBindingSource
            // 
            this.qryFilialEscBindingSource.DataMember = "QryFilialEsc";
            this.qryFilialEscBindingSource.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery8.Name = "QryCliente";
            customSqlQuery8.Sql = resources.GetString("customSqlQuery8.Sql");
            customSqlQuery9.Name = "QryProduto";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "0";
            customSqlQuery9.Parameters.Add(queryParameter1);
            customSqlQuery9.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_ENGE_PRODUTO_CADASTRO\r\nWHERE empresa  = :P_EMPRESA\r\nUNION ALL\r\nSELECT  \'-1\' , \'Todos\' FROM DUAL\r\nORDER BY PRODUTO\r\n";
            customSqlQuery10.Name = "QrySituacao";
            customSqlQuery10.Sql = resources.GetString("customSqlQuery10.Sql");
            customSqlQuery11.Name = "QryOperador";
            customSqlQuery11.Sql = "select codigo, nome\r\nfrom ENGE_OPERADOR\r\nwhere habilitado = \'S\'\r\nAND EMPRESA = 1\r\nAND FILIAL = 0\r\nunion all\r\nselect -1 codigo , \'TODOS\' nome from dual\r\norder by 2";
            customSqlQuery12.Name = "QryTipo";
            customSqlQuery12.Sql = resources.GetString("customSqlQuery12.Sql");
            customSqlQuery13.Name = "QryFilialEsc";
            queryParameter2.Name = "P_EMPRESA";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            customSqlQuery13.Parameters.Add(queryParameter2);
            customSqlQuery13.Sql = "select filial codigo, fantasia descricao from sist_empresa\r\nWHERE ((EMPRESA = :P_EMPRESA)OR(:P_EMPRESA = -1))\r\nunion all\r\nselect -1 codigo, \'Todos\' descricao from dual\r\n";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery8,
            customSqlQuery9,
            customSqlQuery10,
            customSqlQuery11,
            customSqlQuery12,
            customSqlQuery13});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(561, 69);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(65, 13);
            this.labelControl9.TabIndex = 22;
            this.labelControl9.Text = "Tipo Produto:";
            // 
            // CbTipo
            // 
            this.CbTipo.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbTipo.Location = new System.Drawing.Point(638, 66);
            this.CbTipo.Name = "CbTipo";
            this.CbTipo.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipo.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbTipo.Properties.DataSource = this.qryTipoBindingSource;
            this.CbTipo.Properties.DisplayMember = "DESCRICAO";
            this.CbTipo.Properties.ImmediatePopup = true;
            this.CbTipo.Properties.NullText = "";
            this.CbTipo.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbTipo.Properties.PopupSizeable = false;
            this.CbTipo.Properties.PopupWidth = 500;
            this.CbTipo.Properties.ValueMember = "CODIGO";
            this.CbTipo.Size = new System.Drawing.Size(252, 20);
            this.CbTipo.TabIndex = 21;
            // 
            // qryTipoBindingSource
            // 
            this.qryTipoBindingSource.DataMember = "QryTipo";
            this.qryTipoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(584, 43);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(40, 13);
            this.labelControl8.TabIndex = 20;
            this.labelControl8.Text = "Técnico:";
            // 
            // CbTecnico
            // 
            this.CbTecnico.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbTecnico.Location = new System.Drawing.Point(637, 40);
            this.CbTecnico.Name = "CbTecnico";
            this.CbTecnico.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTecnico.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "NOME", 39, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbTecnico.Properties.DataSource = this.qryOperadorBindingSource;
            this.CbTecnico.Properties.DisplayMember = "NOME";
            this.CbTecnico.Properties.ImmediatePopup = true;
            this.CbTecnico.Properties.NullText = "";
            this.CbTecnico.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbTecnico.Properties.PopupSizeable = false;
            this.CbTecnico.Properties.PopupWidth = 500;
            this.CbTecnico.Properties.ValueMember = "CODIGO";
            this.CbTecnico.Size = new System.Drawing.Size(252, 20);
            this.CbTecnico.TabIndex = 19;
            // 
            // qryOperadorBindingSource
            // 
            this.qryOperadorBindingSource.DataMember = "QryOperador";
            this.qryOperadorBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(6, 66);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(45, 13);
            this.labelControl5.TabIndex = 18;
            this.labelControl5.Text = "Situação:";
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
            this.CbSituacao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSituacao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 30, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "DESCRICAO", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSituacao.Properties.DataSource = this.qrySituacaoBindingSource;
            this.CbSituacao.Properties.DisplayMember = "DESCRICAO";
            this.CbSituacao.Properties.ImmediatePopup = true;
            this.CbSituacao.Properties.NullText = "";
            this.CbSituacao.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSituacao.Properties.PopupSizeable = false;
            this.CbSituacao.Properties.PopupWidth = 500;
            this.CbSituacao.Properties.ValueMember = "CODIGO";
            this.CbSituacao.Size = new System.Drawing.Size(252, 20);
            this.CbSituacao.TabIndex = 17;
            // 
            // qrySituacaoBindingSource
            // 
            this.qrySituacaoBindingSource.DataMember = "QrySituacao";
            this.qrySituacaoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(344, 15);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(32, 13);
            this.labelControl7.TabIndex = 16;
            this.labelControl7.Text = "n° OS:";
            // 
            // TxtOS
            // 
            this.TxtOS.Location = new System.Drawing.Point(410, 12);
            this.TxtOS.Margin = new System.Windows.Forms.Padding(2);
            this.TxtOS.Name = "TxtOS";
            this.TxtOS.Size = new System.Drawing.Size(75, 20);
            this.TxtOS.TabIndex = 14;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(343, 38);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(50, 13);
            this.labelControl2.TabIndex = 13;
            this.labelControl2.Text = "n° Pedido:";
            // 
            // TxtPedido
            // 
            this.TxtPedido.Location = new System.Drawing.Point(410, 36);
            this.TxtPedido.Margin = new System.Windows.Forms.Padding(2);
            this.TxtPedido.Name = "TxtPedido";
            this.TxtPedido.Size = new System.Drawing.Size(75, 20);
            this.TxtPedido.TabIndex = 12;
            // 
            // simpleButton1
            // 
            this.simpleButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.simpleButton1.Image = ((System.Drawing.Image)(resources.GetObject("simpleButton1.Image")));
            this.simpleButton1.Location = new System.Drawing.Point(1285, 74);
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
            this.BtExcel.Location = new System.Drawing.Point(1381, 74);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(90, 23);
            this.BtExcel.TabIndex = 10;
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
            this.GroupData.Controls.Add(this.BtConsulta);
            this.GroupData.Location = new System.Drawing.Point(1133, 5);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(344, 66);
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
            this.EdDataFim.TabIndex = 6;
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
            this.EdDataIni.TabIndex = 5;
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(247, 40);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(90, 23);
            this.BtConsulta.TabIndex = 7;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(1209, 74);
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
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtDesagrupar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.BtDesagrupar.Location = new System.Drawing.Point(1133, 74);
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
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOMECLI", "NOMECLI", 55, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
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
            // PainelGrid
            // 
            this.PainelGrid.Controls.Add(this.GdMargemContrib);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Location = new System.Drawing.Point(0, 0);
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1479, 581);
            this.PainelGrid.TabIndex = 1;
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataSource = this.qryRelatorioBindingSource;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.Location = new System.Drawing.Point(2, 2);
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1475, 577);
            this.GdMargemContrib.TabIndex = 0;
            this.GdMargemContrib.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvMargemContrib});
            this.GdMargemContrib.Click += new System.EventHandler(this.GdMargemContrib_Click);
            // 
            // qryRelatorioBindingSource
            // 
            this.qryRelatorioBindingSource.DataMember = "QryRelatorio";
            this.qryRelatorioBindingSource.DataSource = this.DsGrid;
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery14.Name = "QryRelatorio";
            queryParameter3.Name = "P_EMPRESA";
            queryParameter3.Type = typeof(int);
            queryParameter3.ValueInfo = "1";
            queryParameter4.Name = "P_DATA_INI";
            queryParameter4.Type = typeof(System.DateTime);
            queryParameter4.ValueInfo = "2017-07-01";
            queryParameter5.Name = "P_DATA_FIM";
            queryParameter5.Type = typeof(System.DateTime);
            queryParameter5.ValueInfo = "2017-08-29";
            queryParameter6.Name = "P_PRODUTO";
            queryParameter6.Type = typeof(string);
            queryParameter6.ValueInfo = "-1";
            queryParameter7.Name = "P_CLIENTE";
            queryParameter7.Type = typeof(decimal);
            queryParameter7.ValueInfo = "-1";
            queryParameter8.Name = "P_OS";
            queryParameter8.Type = typeof(decimal);
            queryParameter8.ValueInfo = "-1";
            queryParameter9.Name = "P_PEDIDO";
            queryParameter9.Type = typeof(string);
            queryParameter9.ValueInfo = "-1";
            queryParameter10.Name = "P_SITUACAO";
            queryParameter10.Type = typeof(decimal);
            queryParameter10.ValueInfo = "-1";
            queryParameter11.Name = "P_TECNICO";
            queryParameter11.Type = typeof(int);
            queryParameter11.ValueInfo = "-1";
            queryParameter12.Name = "P_TIPO";
            queryParameter12.Type = typeof(int);
            queryParameter12.ValueInfo = "-1";
            queryParameter13.Name = "P_FILIAL_ESC";
            queryParameter13.Type = typeof(int);
            queryParameter13.ValueInfo = "-1";
            customSqlQuery14.Parameters.Add(queryParameter3);
            customSqlQuery14.Parameters.Add(queryParameter4);
            customSqlQuery14.Parameters.Add(queryParameter5);
            customSqlQuery14.Parameters.Add(queryParameter6);
            customSqlQuery14.Parameters.Add(queryParameter7);
            customSqlQuery14.Parameters.Add(queryParameter8);
            customSqlQuery14.Parameters.Add(queryParameter9);
            customSqlQuery14.Parameters.Add(queryParameter10);
            customSqlQuery14.Parameters.Add(queryParameter11);
            customSqlQuery14.Parameters.Add(queryParameter12);
            customSqlQuery14.Parameters.Add(queryParameter13);
            customSqlQuery14.Sql = resources.GetString("customSqlQuery14.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery14});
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
            this.colTIPO,
            this.colFILIAL,
            this.colNOME,
            this.colPEDIDO,
            this.colCHAMADA,
            this.colDESCRICAO,
            this.colVALOR,
            this.colQTDE,
            this.colVALOR_ITEM,
            this.colNOME_TECNICO,
            this.colSITUACAO});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupCount = 2;
            this.GvMargemContrib.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ITEM", this.colVALOR_ITEM, "{0:0.##}")});
            this.GvMargemContrib.Name = "GvMargemContrib";
            this.GvMargemContrib.OptionsBehavior.Editable = false;
            this.GvMargemContrib.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.GvMargemContrib.OptionsSelection.MultiSelect = true;
            this.GvMargemContrib.OptionsView.ColumnAutoWidth = false;
            this.GvMargemContrib.OptionsView.EnableAppearanceEvenRow = true;
            this.GvMargemContrib.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways;
            this.GvMargemContrib.OptionsView.ShowFooter = true;
            this.GvMargemContrib.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colTIPO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_TECNICO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colDESCRICAO, DevExpress.Data.ColumnSortOrder.Ascending)});
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colTIPO
            // 
            this.colTIPO.FieldName = "TIPO";
            this.colTIPO.Name = "colTIPO";
            this.colTIPO.Visible = true;
            this.colTIPO.VisibleIndex = 0;
            this.colTIPO.Width = 150;
            // 
            // colFILIAL
            // 
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 0;
            // 
            // colNOME
            // 
            this.colNOME.Caption = "CLIENTE";
            this.colNOME.FieldName = "NOME";
            this.colNOME.Name = "colNOME";
            this.colNOME.Visible = true;
            this.colNOME.VisibleIndex = 1;
            this.colNOME.Width = 440;
            // 
            // colPEDIDO
            // 
            this.colPEDIDO.FieldName = "PEDIDO";
            this.colPEDIDO.Name = "colPEDIDO";
            this.colPEDIDO.Visible = true;
            this.colPEDIDO.VisibleIndex = 2;
            // 
            // colCHAMADA
            // 
            this.colCHAMADA.FieldName = "CHAMADA";
            this.colCHAMADA.Name = "colCHAMADA";
            this.colCHAMADA.Visible = true;
            this.colCHAMADA.VisibleIndex = 3;
            this.colCHAMADA.Width = 77;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "PRODUTO";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 4;
            this.colDESCRICAO.Width = 305;
            // 
            // colVALOR
            // 
            this.colVALOR.FieldName = "VALOR";
            this.colVALOR.Name = "colVALOR";
            this.colVALOR.Visible = true;
            this.colVALOR.VisibleIndex = 5;
            // 
            // colQTDE
            // 
            this.colQTDE.Caption = "QTDE";
            this.colQTDE.FieldName = "QTDE";
            this.colQTDE.Name = "colQTDE";
            this.colQTDE.Visible = true;
            this.colQTDE.VisibleIndex = 6;
            // 
            // colVALOR_ITEM
            // 
            this.colVALOR_ITEM.Caption = "VALOR ITEM";
            this.colVALOR_ITEM.FieldName = "VALOR_ITEM";
            this.colVALOR_ITEM.Name = "colVALOR_ITEM";
            this.colVALOR_ITEM.Visible = true;
            this.colVALOR_ITEM.VisibleIndex = 7;
            this.colVALOR_ITEM.Width = 88;
            // 
            // colNOME_TECNICO
            // 
            this.colNOME_TECNICO.Caption = "TÉCNICO";
            this.colNOME_TECNICO.FieldName = "NOME_TECNICO";
            this.colNOME_TECNICO.Name = "colNOME_TECNICO";
            this.colNOME_TECNICO.Visible = true;
            this.colNOME_TECNICO.VisibleIndex = 1;
            this.colNOME_TECNICO.Width = 191;
            // 
            // colSITUACAO
            // 
            this.colSITUACAO.Caption = "SITUAÇÃO";
            this.colSITUACAO.FieldName = "SITUACAO";
            this.colSITUACAO.Name = "colSITUACAO";
            this.colSITUACAO.Visible = true;
            this.colSITUACAO.VisibleIndex = 8;
            this.colSITUACAO.Width = 140;
            // 
            // tcRelatorio
            // 
            this.tcRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tcRelatorio.Location = new System.Drawing.Point(0, 112);
            this.tcRelatorio.Name = "tcRelatorio";
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.tcRelatorio.Size = new System.Drawing.Size(1485, 609);
            this.tcRelatorio.TabIndex = 2;
            this.tcRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.tbRelatorio});
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Controls.Add(this.PainelGrid);
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.Size = new System.Drawing.Size(1479, 581);
            this.tbRelatorio.Text = "Relatório OS";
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
            this.ClientSize = new System.Drawing.Size(1485, 721);
            this.Controls.Add(this.tcRelatorio);
            this.Controls.Add(this.PainelFiltro);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FmRelatorio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2417] - Relatório de OS por  Técnico";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbFilialEsc.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFilialEscBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryTipoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTecnico.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryOperadorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrySituacaoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOS.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPedido.Properties)).EndInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).EndInit();
            this.PainelGrid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryRelatorioBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tcRelatorio)).EndInit();
            this.tcRelatorio.ResumeLayout(false);
            this.tbRelatorio.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }

        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView GvMargemContrib;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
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
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.DataAccess.Sql.SqlDataSource DsGrid;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private DevExpress.XtraTab.XtraTabControl tcRelatorio;
        private DevExpress.XtraTab.XtraTabPage tbRelatorio;
        private DevExpress.XtraEditors.SimpleButton simpleButton1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.TextEdit TxtPedido;
        private DevExpress.XtraEditors.LabelControl labelControl7;
        private DevExpress.XtraEditors.TextEdit TxtOS;
        private System.Windows.Forms.BindingSource qryRelatorioBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME;
        private DevExpress.XtraGrid.Columns.GridColumn colPEDIDO;
        private DevExpress.XtraGrid.Columns.GridColumn colCHAMADA;
        private DevExpress.XtraGrid.Columns.GridColumn colDESCRICAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_ITEM;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_TECNICO;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.LookUpEdit CbSituacao;
        private System.Windows.Forms.BindingSource qrySituacaoBindingSource;
        private DevExpress.XtraEditors.LabelControl labelControl9;
        private DevExpress.XtraEditors.LookUpEdit CbTipo;
        private DevExpress.XtraEditors.LabelControl labelControl8;
        private DevExpress.XtraEditors.LookUpEdit CbTecnico;
        private System.Windows.Forms.BindingSource qryOperadorBindingSource;
        private System.Windows.Forms.BindingSource qryTipoBindingSource;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraEditors.LabelControl labelControl10;
        private DevExpress.XtraEditors.LookUpEdit CbFilialEsc;
        private System.Windows.Forms.BindingSource qryFilialEscBindingSource;
    }
}
